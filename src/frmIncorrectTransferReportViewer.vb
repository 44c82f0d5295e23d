' Shows and prints a Crystal report of pipes from the first table of a supplied data set, headed
' with store details looked up by location. The constructor stores the report file, data set and
' location, then loads the report at once, so the file and parameters are set before the form
' opens. The Load handler binds that loaded document to the viewer, and the Disposed handler
' releases it. Printer and PrintReport act on the same document. A separate function turns text
' into a barcode string with a position-weighted check character.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.IO

Public Class frmIncorrectTransferReportViewer
    '--------------------------------------------------------------------------------------------------
    ' Object for Crystal Report
    '--------------------------------------------------------------------------------------------------
    Private m_rdReport As ReportDocument

    Private m_dsSource As DataSet

    Private m_strPrinter As String

    Private m_strReportFile As String

    Private m_strDeliveryNo As String

    Private m_guidSourceLocationID As Guid

    ''' <summary>
    ''' LoadReport runs here, so a missing report file or failed store lookup throws from the
    ''' constructor, outside the Load handler's catch.
    ''' </summary>
    Public Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet, ByVal guidSourceLocationID As Guid)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.m_strReportFile = strReportFile

        Me.m_dsSource = dsDataSource


        ' Add any initialization after the InitializeComponent() call.
        Me.m_guidSourceLocationID = guidSourceLocationID
        ' Call initial
        LoadReport()
    End Sub

    Public Property Printer() As String
        Get
            Return m_strPrinter
        End Get

        Set(Value As String)
            m_strPrinter = Value
            ' Only a real printer name is pushed to the report; Nothing or "(Default)" leave the
            ' report's own setting, though the name is still kept in the field.
            If Not m_rdReport Is Nothing AndAlso Value IsNot Nothing AndAlso Value <> "(Default)" Then
                m_rdReport.PrintOptions.PrinterName = Value
            End If
        End Set
    End Property

    Public Sub PrintReport()
        m_rdReport.PrintToPrinter(1, False, 0, 0)
    End Sub

    '----------------------------------------------------------------------------------------------------------------
    ' Purpose   : To load report into memory
    '----------------------------------------------------------------------------------------------------------------
    Private Sub LoadReport()
        m_rdReport = New ReportDocument

        'Load Report
        m_rdReport.Load(IO.Path.Combine(IO.Path.Combine(mdlDeclaration.AppPath, "Reports"), Me.m_strReportFile))

        ' With no data set, the report gets no data source and none of the four parameters below
        ' are set.
        If Not Me.m_dsSource Is Nothing Then
            m_rdReport.SetDataSource(Me.m_dsSource.Tables(0))

            '---------------------------------------------------------------------------------
            ' Set parameters to display on report
            '---------------------------------------------------------------------------------
            Dim pdvValue As ParameterDiscreteValue

            pdvValue = New ParameterDiscreteValue

            Dim pvCurrentValue As ParameterValues

            pvCurrentValue = New ParameterValues


            '---------------------------------------------------------------------------------
            ' Declare and initialize value
            '---------------------------------------------------------------------------------
            Dim strStoreName As String = ""

            Dim strAddress As String = ""

            Dim strPhone As String = ""
            Dim pdfPipeValue As ParameterFieldDefinition

            Dim pdfParam As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions = m_rdReport.DataDefinition.ParameterFields
            ' Store details come from the first row for the source location; with no row, name,
            ' address and phone stay empty strings.
            Dim dtStore As DataTable = clsDBStoreLocation.GetDataTable( _
                                New SqlParameter() { _
                                    New SqlParameter("@LocationID", m_guidSourceLocationID)})
            If dtStore.Rows.Count > 0 Then
                strStoreName = CStr(dtStore.Rows(0).Item("StoreName"))

                ' Parts are joined with single spaces and only the post code is trimmed, e.g. "1
                ' Main St", " 4000 ", "QLD", "AU" give "1 Main St 4000 QLD AU".
                strAddress = CStr(dtStore.Rows(0).Item("Address") & " " & _
                        dtStore.Rows(0).Item("PostCode").ToString.Trim & " " & _
                        dtStore.Rows(0).Item("State") & " " & _
                        dtStore.Rows(0).Item("Country"))

                strPhone = CStr(dtStore.Rows(0).Item("Phone"))
            End If


            ' Store name value
            pdfPipeValue = pdfParam.Item("LocationName")

            pvCurrentValue = pdfPipeValue.CurrentValues
            pdvValue.Value = strStoreName

            ' Each parameter follows the same clear, add, apply order, so it holds only the value
            ' set here; one discrete value object is reused with a new Value each time.
            pvCurrentValue.Clear()
            pvCurrentValue.Add(pdvValue)
            pdfPipeValue.ApplyCurrentValues(pvCurrentValue)

            'Address
            pdfPipeValue = pdfParam.Item("Address")

            pvCurrentValue = pdfPipeValue.CurrentValues
            pdvValue.Value = strAddress

            pvCurrentValue.Clear()
            pvCurrentValue.Add(pdvValue)
            pdfPipeValue.ApplyCurrentValues(pvCurrentValue)

            'Phone
            pdfPipeValue = pdfParam.Item("Phone")

            pvCurrentValue = pdfPipeValue.CurrentValues
            pdvValue.Value = strPhone

            pvCurrentValue.Clear()
            pvCurrentValue.Add(pdvValue)
            pdfPipeValue.ApplyCurrentValues(pvCurrentValue)

            'Total Piles
            pdfPipeValue = pdfParam.Item("TotalPipe")
            pvCurrentValue = pdfPipeValue.CurrentValues
            ' Counts rows of the first table, e.g. 5 rows give "Total: 5 Pipe(s)".
            pdvValue.Value = "Total: " & m_dsSource.Tables(0).Rows.Count & " Pipe(s)"

            pvCurrentValue.Clear()
            pvCurrentValue.Add(pdvValue)

            pdfPipeValue.ApplyCurrentValues(pvCurrentValue)
        End If

        'Set Printer
        If Not Me.m_strPrinter Is Nothing Then
            If Me.m_strPrinter <> "(Default)" Then
                m_rdReport.PrintOptions.PrinterName = Me.m_strPrinter
            End If
        End If

    End Sub

    Private Sub frmIncorrectTransferReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any error while binding or refreshing is shown in a message box and the form stays
            ' open.
            crvReport.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None

            crvReport.ReportSource = m_rdReport
            crvReport.Refresh()
            Me.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmIncorrectTransferReportViewer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not m_rdReport Is Nothing Then
            ' Clearing the field after Close and Dispose makes a second Disposed call skip this
            ' block.
            m_rdReport.Close()
            m_rdReport.Dispose()
            m_rdReport = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Two passes over the same text: one maps characters into the output, the other sums a
    ''' checksum that picks the closing check character.
    ''' </summary>
    Public Function AzaleaCode128A(ByVal C128A As String)
        Dim strBarcode As String
        Dim intTotal As Integer = 103
        Dim strChar As String
        Dim intCharValue As Integer
        Dim intPosition As Integer
        Dim intIndex As Integer
        For intIndex = 1 To Len(C128A)
            strChar = Mid(C128A, intIndex, 1)
            ' Character codes above 95 shift down by 66 and a space becomes Chr(194); all others
            ' pass through unchanged.
            Select Case Asc(strChar)
                Case Is > 95
                    strBarcode = strBarcode & Chr(Asc(strChar) - 66)
                Case 32
                    strBarcode = strBarcode & Chr(194)
                Case Else
                    strBarcode = strBarcode & strChar
            End Select
        Next intIndex
        For intPosition = 1 To Len(C128A)
            ' Each character's code minus 32 is weighted by its 1-based position and added to the
            ' starting total of 103, e.g. "A" gives 103 + 33 × 1 = 136.
            intCharValue = Asc(Mid(C128A, intPosition, 1)) - 32
            If intCharValue <> 142 Then intTotal = intTotal + (intCharValue * intPosition)
        Next intPosition
        ' The remainder picks the check character: 136 mod 103 = 33 falls in 1 to 93, giving
        ' Chr(65); remainders 94 to 102 add 71 instead of 32, and 0 uses Chr(194).
        Select Case (intTotal Mod 103)
            Case 0
                AzaleaCode128A = Chr(181) & strBarcode & Chr(194) & Chr(184)
            Case 1 To 93
                AzaleaCode128A = Chr(181) & strBarcode & Chr((intTotal Mod 103) + 32) & Chr(184)
            Case Else
                AzaleaCode128A = Chr(181) & strBarcode & Chr((intTotal Mod 103) + 71) & Chr(184)
        End Select
    End Function
End Class
