' Stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine): a report
' document that keeps the data, parameters and subreports it is given. The .rpt layout files are
' not read, so a report is shown, printed and exported as its parameters over a table of its rows.
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Implements IDisposable

        Private ReadOnly m_lstTables As New List(Of DataTable)
        Private m_intPrintPage As Integer
        Private m_lstPrintPages As List(Of ReportPage)
        Private m_strFileName As String = ""

        Public ReadOnly Property DataDefinition As New DataDefinition()
        Public ReadOnly Property PrintOptions As New PrintOptions()
        Public ReadOnly Property Subreports As New Subreports()

        ''' <summary>The report file is only named: its layout is not read.</summary>
        Public Sub Load(ByVal filename As String)
            m_strFileName = filename
        End Sub

        ''' <summary>Takes a DataTable, or every table of a DataSet.</summary>
        Public Sub SetDataSource(ByVal dataSource As Object)
            ' Only a DataSet or a DataTable is taken here, and anything else throws
            ' ArgumentException. The Crystal Reports engine also accepts other sources, such as an
            ' IDataReader or an IEnumerable of objects.
            m_lstTables.Clear()
            If TypeOf dataSource Is DataSet Then
                For Each dt As DataTable In DirectCast(dataSource, DataSet).Tables
                    m_lstTables.Add(dt)
                Next
            ElseIf TypeOf dataSource Is DataTable Then
                m_lstTables.Add(DirectCast(dataSource, DataTable))
            Else
                Throw New ArgumentException("The data source must be a DataSet or a DataTable.")
            End If
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            Dim pv As New ParameterValues()
            pv.Add(New ParameterDiscreteValue() With {.Value = value})
            DataDefinition.ParameterFields(name).ApplyCurrentValues(pv)
        End Sub

        Friend ReadOnly Property Title As String
            Get
                Return If(m_strFileName = "", "Report", Path.GetFileNameWithoutExtension(m_strFileName.Replace("\"c, "/"c)))
            End Get
        End Property

        Friend ReadOnly Property Tables As IList(Of DataTable)
            Get
                Return m_lstTables.AsReadOnly()
            End Get
        End Property

        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            ' Only PDF is written here, and any other format throws NotSupportedException. The
            ' Crystal Reports engine also exports formats such as Word, Excel and rich text. The
            ' PDF holds this code's own page layout, not the .rpt design.
            If formatType <> ExportFormatType.PortableDocFormat Then Throw New NotSupportedException("Only PDF export is available.")
            PdfWriter.Write(ReportLayout.Build(Me), fileName)
        End Sub

        ''' <summary>Prints the pages through a PrintDocument; page numbers 0 and 0 mean all pages.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            ' The pages printed are this code's own layout of title, parameters and rows, not the
            ' .rpt design that Crystal Reports prints.
            m_lstPrintPages = ReportLayout.Build(Me)
            Using pd As New PrintDocument()
                pd.DocumentName = Title
                If Not String.IsNullOrEmpty(PrintOptions.PrinterName) Then pd.PrinterSettings.PrinterName = PrintOptions.PrinterName
                pd.PrinterSettings.Copies = CShort(nCopies)
                pd.PrinterSettings.Collate = collated
                m_intPrintPage = If(startPageN > 0, startPageN - 1, 0)
                Dim intLast As Integer = If(endPageN > 0, Math.Min(endPageN, m_lstPrintPages.Count), m_lstPrintPages.Count) - 1
                AddHandler pd.PrintPage, Sub(s As Object, e As PrintPageEventArgs)
                                             e.Graphics.PageUnit = GraphicsUnit.Point
                                             ReportLayout.Draw(m_lstPrintPages(m_intPrintPage), e.Graphics)
                                             m_intPrintPage += 1
                                             e.HasMorePages = m_intPrintPage <= intLast
                                         End Sub
                pd.Print()
            End Using
        End Sub

        Public Sub Close()
            m_lstTables.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_lstTables.Clear()
        End Sub
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions()
    End Class

    ''' <summary>With no .rpt to declare them, a parameter exists once the program names it.</summary>
    Public Class ParameterFieldDefinitions
        Implements IEnumerable(Of ParameterFieldDefinition)

        Private ReadOnly m_lstFields As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                Dim pf = m_lstFields.Find(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
                If pf Is Nothing Then
                    pf = New ParameterFieldDefinition(name)
                    m_lstFields.Add(pf)
                End If
                Return pf
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of ParameterFieldDefinition) Implements IEnumerable(Of ParameterFieldDefinition).GetEnumerator
            Return m_lstFields.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ParameterFieldDefinition
        Private m_lstValues As New List(Of Object)

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Friend ReadOnly Property Name As String

        ''' <summary>A copy: changing it changes nothing until ApplyCurrentValues.</summary>
        Public ReadOnly Property CurrentValues As ParameterValues
            Get
                Dim pv As New ParameterValues()
                For Each v In m_lstValues
                    pv.Add(New ParameterDiscreteValue() With {.Value = v})
                Next
                Return pv
            End Get
        End Property

        ''' <summary>Keeps the values themselves, so a value object reused later does not change them.</summary>
        Public Sub ApplyCurrentValues(ByVal currentValues As ParameterValues)
            m_lstValues = New List(Of Object)
            For Each v In currentValues
                m_lstValues.Add(v.Value)
            Next
        End Sub

        Public Overrides Function ToString() As String
            Return String.Join(", ", m_lstValues.ConvertAll(Function(v) Convert.ToString(v)))
        End Function
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    ''' <summary>Subreports by name; one is made when the program first names it.</summary>
    Public Class Subreports
        Implements IEnumerable(Of ReportDocument)

        Private ReadOnly m_dicReports As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As ReportDocument
            Get
                Dim rd As ReportDocument = Nothing
                If Not m_dicReports.TryGetValue(name, rd) Then
                    rd = New ReportDocument()
                    rd.Load(name)
                    m_dicReports.Add(name, rd)
                End If
                Return rd
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of ReportDocument) Implements IEnumerable(Of ReportDocument).GetEnumerator
            Return m_dicReports.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
