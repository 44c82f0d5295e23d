' Prints pipe labels for pipe numbers that are typed in, read by a serial barcode scanner, or
' picked again from the list of numbers already handled while the form is open. Every path leads
' to PrintLabel, which looks up the number, prints either a full label or a number-only label, and
' records the reprint with the current location and user. The scanner is opened on load only when
' a port is configured. The m_blnIsScannerDisabled flag guards every scanner call, and the scanner
' is closed when the form closes.
Imports System.Data.Sql
Imports System.Data.SqlClient


Public Class frmPipePrintLabel
    Dim m_formParent As Form = Nothing
    Dim m_form As Form
    ''' <summary>
    ''' Starts True, so scanner calls are skipped unless OpenScanner succeeds during load.
    ''' </summary>
    Dim m_blnIsScannerDisabled As Boolean = True

    Public Sub New(ByVal frm As Form)
        MyBase.New()
        InitializeComponent()
        m_formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Print Selected Label"
                    ' The selection is copied to an array first because PrintLabel can remove an
                    ' entry when it fails, which would change the live selection during the loop.
                    Dim arSelected(listRePrintedLabels.SelectedItems.Count - 1) As String
                    listRePrintedLabels.SelectedItems.CopyTo(arSelected, 0)
                    For Each itm As String In arSelected
                        PrintLabel(itm)
                    Next

                Case "History"
                    m_form = New frmPipePrintLabelHistory(Nothing)
                    m_form.Show()
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strPipeNumber As String = txtPipeNumber.Text.Trim
        If strPipeNumber.Length = 0 Then
            MessageBox.Show("Please enter Pipe #:")
            Exit Sub
        End If

        PrintLabel(strPipeNumber)
    End Sub

    Private Sub PrintLabel(ByVal strPipeNumber As String)
        Try
            ' A number is added only once, at the top of the list, so the count label shows
            ' distinct numbers.
            If Not listRePrintedLabels.Items.Contains(strPipeNumber) Then
                listRePrintedLabels.Items.Insert(0, strPipeNumber)
                Application.DoEvents()
            End If
            lblTotalCount.Text = listRePrintedLabels.Items.Count
            Application.DoEvents()

            Dim arParams(0) As SqlParameter
            arParams(0) = New SqlParameter("@PipeNumber", strPipeNumber)
            Dim dt As DataTable = clsDBPipe.GetDataTable(arParams)
            Dim numRows As Integer = dt.Rows.Count

            ' A match prints the full label from the first row's PipeID and records the reprint
            ' with False. No match prints only the number and records it with True.
            If numRows > 0 Then
                ' The scanner is paused while printing and re-enabled in Finally, whatever the
                ' outcome.
                If Not m_blnIsScannerDisabled Then m_sScanner.DisableScanner()

                Dim strPipeID As Guid = CType(dt.Rows(0)("PipeID"), System.Guid)
                clsGeneralMethods.PrintPipeLabel(strPipeID)
                clsDBRePrintLabel.Insert(strPipeNumber, New Guid(g_strCurrentLocationID), g_strLogonFullName, False, Date.Now, Nothing)

            Else
                If Not m_blnIsScannerDisabled Then m_sScanner.EmitNotOnFile()

                clsGeneralMethods.PrintPipeNumnberOnly(dt, strPipeNumber)
                clsDBRePrintLabel.Insert(strPipeNumber, New Guid(g_strCurrentLocationID), g_strLogonFullName, True, Date.Now, Nothing)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On failure the number is removed even if an earlier call had added it.
            If listRePrintedLabels.Items.Contains(strPipeNumber) Then
                listRePrintedLabels.Items.Remove(strPipeNumber)
            End If
            lblTotalCount.Text = listRePrintedLabels.Items.Count
            Application.DoEvents()

        Finally
            If Not m_blnIsScannerDisabled Then m_sScanner.EnableScanner()
        End Try
    End Sub


    Private Sub frmPipePrintLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A port setting of "Disabled" skips opening. If opening fails, the flag stays True.
            If g_strScannerPort <> "Disabled" Then
                m_blnIsScannerDisabled = Not OpenScanner()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private WithEvents m_sScanner As clsScanner

    Private Function OpenScanner() As Boolean
        Try
            ' Opens the port at 9600 baud, 8 data bits, no parity, one stop bit and no handshake.
            m_sScanner = New clsScanner(g_strScannerPort, 9600, [Enum].Parse(GetType(System.IO.Ports.Parity), "None"), 8, [Enum].Parse(GetType(System.IO.Ports.StopBits), "One"), [Enum].Parse(GetType(System.IO.Ports.Handshake), "None"))
            m_sScanner.Open()
            Return True

        Catch ex As Exception
            MessageBox.Show("Cannot open COM port for scanner. Please configure Scanner Port. " & ex.Message)
            Return False
        End Try
    End Function

    Private Sub CloseScanner()
        Try
            If Not (m_sScanner Is Nothing) Then
                ' The scanner is closed and disposed only if it is open.
                If m_sScanner.IsOpen Then
                    m_sScanner.Close()
                    m_sScanner.Dispose()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each scanned barcode is treated as a pipe number. The format is ignored.
    ''' </summary>
    Private Sub m_sScanner_BarcodeScanned(ByVal strBarcode As String, ByVal strFormat As String) Handles m_sScanner.BarcodeScanned
        PrintLabel(strBarcode)
    End Sub

    Private Sub frmPipePrintLabel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseScanner()
    End Sub

End Class
