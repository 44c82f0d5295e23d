' Prepares a discrepancy report for a delivery from a Crystal Reports file, for viewing or for
' printing directly. The constructor stores the report file, the data set, the delivery number and
' both location IDs, then runs LoadReport. LoadReport loads the report, binds the first table of
' the data set and fills the delivery, location and pipe-count parameters, taking location details
' from clsDBPipeTransaction.GetStoreLocationInfo. The Load handler shows the prepared report, and
' the Disposed handler closes and releases it.
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Public Class frmDiscrepancyReportViewer
    ''' <summary>
    ''' Lives from construction until the Disposed handler releases it; the Printer setter checks it
    ''' for Nothing before use.
    ''' </summary>
    Private m_rdReport As CrystalDecisions.CrystalReports.Engine.ReportDocument

    Private m_dsSource As DataSet
    Private m_strPrinter As String
    Private m_strReportFile As String
    Private m_strDeliveryNo As String
    ''' <summary>
    ''' Both IDs go to the location lookup together with the delivery number.
    ''' </summary>
    Private m_GuidFromLocation As Guid
    Private m_GuidToLocation As Guid

    Public Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet, ByVal strDeliveryNo As String, ByVal guidFromLocation As Guid, ByVal guidToLocation As Guid)
        MyBase.New()

        InitializeComponent()
        m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        m_strDeliveryNo = strDeliveryNo
        m_GuidFromLocation = guidFromLocation
        m_GuidToLocation = guidToLocation
        ' Runs before any caller can set Printer, so the report is complete as soon as the form
        ' exists.
        LoadReport()
    End Sub
    ''' <summary>
    ''' The constructor has already loaded the report, so a printer set here, other than the
    ''' "(Default)" placeholder, goes straight onto the report's print options.
    ''' </summary>
    Public Property Printer() As String
        Get
            Return m_strPrinter
        End Get
        Set(ByVal Value As String)
            m_strPrinter = Value
            If m_rdReport IsNot Nothing AndAlso Value IsNot Nothing AndAlso Value <> "(Default)" Then
                m_rdReport.PrintOptions.PrinterName = Value
            End If
        End Set
    End Property

    Public Sub PrintReport()
        ' Prints one uncollated copy of all pages, since a 0 to 0 range means all pages to the
        ' Crystal engine.
        m_rdReport.PrintToPrinter(1, False, 0, 0)
    End Sub
    Private Sub LoadReport()
        Dim ParamFields As ParameterFieldDefinitions
        Dim ParamField As ParameterFieldDefinition
        Dim discreteValue As ParameterDiscreteValue
        Dim parameterValues As ParameterValues
        Dim dtLocation As DataTable
        Dim strFromLocation As String
        Dim strFromAddress As String
        Dim strFromPhone As String
        Dim strToLocation As String
        Dim strToAddress As String

        m_rdReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        m_rdReport.Load(IO.Path.Combine(IO.Path.Combine(AppPath, "Reports"), m_strReportFile))
        ' With no data set the report is loaded without data or parameter values.
        If m_dsSource IsNot Nothing Then

            m_rdReport.SetDataSource(m_dsSource.Tables(0))

            discreteValue = New ParameterDiscreteValue
            parameterValues = New ParameterValues
            ' Empty defaults keep every location parameter filled when the lookup returns no row.
            strFromLocation = ""
            strFromAddress = ""
            strFromPhone = ""
            strToLocation = ""
            strToAddress = ""

            ' Parameters are fetched by name, so the report file must define each one; every block
            ' clears the current values, adds the single value and applies it.
            ParamFields = m_rdReport.DataDefinition.ParameterFields
            ParamField = ParamFields.Item("DeliveryNo")
            parameterValues = ParamField.CurrentValues
            ' The delivery number is labelled here, so a delivery number D1 shows as "Con-note #:
            ' D1".
            discreteValue.Value = "Con-note #: " & m_strDeliveryNo
            parameterValues.Clear()
            parameterValues.Add(discreteValue)
            ParamField.ApplyCurrentValues(parameterValues)


            dtLocation = clsDBPipeTransaction.GetStoreLocationInfo(m_strDeliveryNo, m_GuidFromLocation, m_GuidToLocation)

            ' Only the first row is used; each address joins street, trimmed post code, state and
            ' country with single spaces.
            If dtLocation.Rows.Count > 0 Then
                strFromLocation = dtLocation.Rows(0).Item("FromLocation")
                strFromAddress = dtLocation.Rows(0).Item("FromAddress") & " " & dtLocation.Rows(0).Item("FromPostCode").ToString.Trim & " " & dtLocation.Rows(0).Item("FromState") & " " & dtLocation.Rows(0).Item("FromCountry")
                strFromPhone = dtLocation.Rows(0).Item("FromPhone")
                strToLocation = dtLocation.Rows(0).Item("ToLocation")
                strToAddress = dtLocation.Rows(0).Item("ToAddress") & " " & dtLocation.Rows(0).Item("ToPostCode").ToString.Trim & " " & dtLocation.Rows(0).Item("ToState") & " " & dtLocation.Rows(0).Item("ToCountry")
            End If
            ParamField = ParamFields.Item("LocationName")
            parameterValues = ParamField.CurrentValues
            discreteValue.Value = strFromLocation
            parameterValues.Clear()
            parameterValues.Add(discreteValue)
            ParamField.ApplyCurrentValues(parameterValues)

            ParamField = ParamFields.Item("Address")
            parameterValues = ParamField.CurrentValues
            ' The address is sent untrimmed, so an empty street leaves a leading space, as in " P
            ' S C".
            discreteValue.Value = strFromAddress
            parameterValues.Clear()
            parameterValues.Add(discreteValue)
            ParamField.ApplyCurrentValues(parameterValues)

            ParamField = ParamFields.Item("Phone")
            parameterValues = ParamField.CurrentValues
            discreteValue.Value = strFromPhone
            parameterValues.Clear()
            parameterValues.Add(discreteValue)
            ParamField.ApplyCurrentValues(parameterValues)

            ParamField = ParamFields.Item("ToLocationName")
            parameterValues = ParamField.CurrentValues
            discreteValue.Value = strToLocation
            parameterValues.Clear()
            parameterValues.Add(discreteValue)
            ParamField.ApplyCurrentValues(parameterValues)

            ParamField = ParamFields.Item("ToLocationAddress")
            parameterValues = ParamField.CurrentValues
            discreteValue.Value = strToAddress
            parameterValues.Clear()
            parameterValues.Add(discreteValue)
            ParamField.ApplyCurrentValues(parameterValues)

            ParamField = ParamFields.Item("TotalPipe")
            parameterValues = ParamField.CurrentValues
            ' Counts every row of the first table, so 3 rows give "Total: 3 Pipe(s)".
            discreteValue.Value = "Total: " & m_dsSource.Tables(0).Rows.Count & " Pipe(s)"
            parameterValues.Clear()
            parameterValues.Add(discreteValue)
            ParamField.ApplyCurrentValues(parameterValues)
        End If

        ' The same "(Default)" placeholder rule as the Printer setter decides whether a printer
        ' name is applied.
        If m_strPrinter IsNot Nothing AndAlso m_strPrinter <> "(Default)" Then
            m_rdReport.PrintOptions.PrinterName = m_strPrinter
        End If

    End Sub
    Private Sub frmDiscrepancyReportViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            crvReport.ToolPanelView = ToolPanelViewType.None
            crvReport.ReportSource = m_rdReport
            crvReport.Refresh()
            Me.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            ' Errors while binding or refreshing are shown in an error box titled with the form's
            ' caption.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub frmDiscrepancyReportViewer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Close and Dispose free the report engine's resources, and clearing the field makes later
        ' Printer sets skip the report.
        If m_rdReport IsNot Nothing Then
            m_rdReport.Close()
            m_rdReport.Dispose()
            m_rdReport = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns fixed characters around a translated copy of the input plus a check character. Codes
    ''' above 95 are lowered by 66, so "b" (98) becomes code 32; spaces become Chr(194); all other
    ''' characters are copied.
    ''' </summary>
    Function AzaleaCode128A(ByVal C128A As String)

        Dim I, Q128, Total As Integer
        Dim C128B As String
        Dim strBarcode As String
        Total = 103
        For I% = 1 To Len(C128A$)
            C128B$ = Mid$(C128A$, I%, 1)
            If Asc(C128B$) > 95 Then
                strBarcode = strBarcode & Chr(Asc(Mid$(C128A$, I%, 1)) - 66)
            ElseIf Asc(C128B$) = 32 Then
                strBarcode = strBarcode & Chr(194)
            Else
                strBarcode = strBarcode & C128B$
            End If
        Next I%
        ' The sum starts at 103 and adds (code - 32) * position for each character, skipping a
        ' difference of 142; for "AB" that is 103 + 33*1 + 34*2 = 204.
        For I% = 1 To Len(C128A$)
            Q128 = (Asc(Mid$(C128A$, I%, 1)) - 32)
            If Q128 = 142 Then
            Else
                Total = Total + (Q128 * I%)
            End If
        Next I%
        ' 204 Mod 103 = 101, which falls in 94 to 102, so 71 is added to give Chr(172); a
        ' remainder of 0 uses Chr(194), and 1 to 93 add 32.
        Q128 = Total Mod 103
        If Q128 = 0 Then
            AzaleaCode128A = Chr(181) & strBarcode & Chr(194) & Chr(184)
        ElseIf Q128 >= 1 And Q128 <= 93 Then
            AzaleaCode128A = Chr(181) & strBarcode & Chr(Total Mod 103 + 32) & Chr(184)
        Else
            AzaleaCode128A = Chr(181) & strBarcode & Chr(Total Mod 103 + 71) & Chr(184)
        End If
    End Function

End Class
