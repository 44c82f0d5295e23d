''' <summary>
''' Tablet form for creating or editing one non-conformance record tied to a pile, using pop-up
''' keypads and a webcam photo. On load it fills the fields from the database when it is given a
''' record ID; an empty ID means the record is new. The camera buttons drive a capture window hosted
''' in the picture box, and the path of the saved frame is kept in m_strPhotoPath for the next save.
''' "Next Page" validates the fields, inserts or updates the record, then opens the second page
''' modally with the same ID. When that page returns OK, this form returns OK as well.
''' </summary>
Public Class frmTabletNCR
    ''' <summary>
    ''' Handle of the capture window made by btnCamera_Click; the capture, cancel and failure paths
    ''' disconnect and destroy it.
    ''' </summary>
    Private m_hHwnd As Integer
    Private m_form As Form
    ''' <summary>
    ''' Guid.Empty until the first insert, and SaveData tests that to choose between insert and
    ''' update.
    ''' </summary>
    Private m_guidID As Guid
    Private m_strPileNo As String
    Private m_blnReviewMode As Boolean
    ''' <summary>
    ''' Empty until a frame has been captured and saved, so a record saved without a photo stores an
    ''' empty path.
    ''' </summary>
    Private m_strPhotoPath As String = ""

    Public Sub New(ByVal guid As Guid, ByVal strPileNo As String, ByVal blnReviewMode As Boolean)
        InitializeComponent()
        m_guidID = guid
        m_strPileNo = strPileNo
        m_blnReviewMode = blnReviewMode
    End Sub

    ''' <summary>
    ''' SaveData catches its own errors and shows them, so this Catch only sees failures that escape
    ''' it.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Next Page"
                Try
                    SaveData()

                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            Case "Close"
                Me.Close()

        End Select
    End Sub

    Private Sub PopulateForm()
        Dim dt As DataTable

        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@NCRID", m_guidID)

        dt = clsDBNonConformance.GetDataTable(params)
        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                Me.txtNCRRefPre.Text = .Item("NCRRefPre")
                Me.txtNCRRefSuf.Text = .Item("NCRRefSuf") & ""
                Me.cboNCRCategory.Text = .Item("NCRCategory") & ""
                Me.txtNCRDescription.Text = .Item("NCRDescription") & ""
                ' ImageLocation makes the picture box load the stored file path rather than an
                ' in-memory image.
                Me.pbCaptureImg.ImageLocation = .Item("NCRPhotoPath") & ""

            End With
        End If
    End Sub

    ''' <summary>
    ''' Saves the record and then moves to page two. It returns early without saving when the pile
    ''' number is blank or the category is still on its first item.
    ''' </summary>
    Private Sub SaveData()
        Try
            Dim strNCRRefPre As String = Me.txtNCRRefPre.Text.Trim
            Dim strNCRRefSuf As String = Me.txtNCRRefSuf.Text.Trim
            Dim strNCRCategory As String = Me.cboNCRCategory.Text.Trim
            Dim strNCRDescription As String = Me.txtNCRDescription.Text
            m_strPileNo = Me.txtPileNo.Text.Trim

            If m_strPileNo.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please Enter Pile #")
                Me.txtPileNo.Focus()
                Exit Sub
            End If
            ' The load handler sets index 0 before anything else, so the first item works as a
            ' "not chosen" placeholder that must be changed.
            If Me.cboNCRCategory.SelectedIndex = 0 Then
                clsGeneralMethods.ShowMsg("Please choose NCR Category")
                Me.cboNCRCategory.Focus()
                Exit Sub
            End If

            ' Comparing a Guid with Nothing tests for Guid.Empty. Assigning the new ID here makes
            ' a second "Next Page" click update the same row instead of inserting again.
            If m_guidID = Nothing Then
                m_guidID = System.Guid.NewGuid()
                ' On insert the photo path is stored from m_strPhotoPath, as in the update branch.
                clsDBNonConformance.Insert(m_guidID, New Guid(g_strCurrentLocationID), m_strPileNo, strNCRRefPre, strNCRRefSuf, strNCRCategory, strNCRDescription, m_strPhotoPath, Date.Now)
            Else
                ' The update does not send the pile number, so editing it on an existing record
                ' has no effect. CreatedDate is reset to the current time on every update.
                Dim params(5) As SqlClient.SqlParameter

                params(0) = New SqlClient.SqlParameter("@NCRRefPre", strNCRRefPre)
                params(1) = New SqlClient.SqlParameter("@NCRRefSuf", strNCRRefSuf)
                params(2) = New SqlClient.SqlParameter("@NCRCategory", strNCRCategory)
                params(3) = New SqlClient.SqlParameter("@NCRDescription", strNCRDescription)
                params(4) = New SqlClient.SqlParameter("@NCRPhotoPath", m_strPhotoPath)
                params(5) = New SqlClient.SqlParameter("@CreatedDate", Date.Now)

                clsDBNonConformance.Update(m_guidID, params)

            End If
            clsGeneralMethods.SetDataMofified(True)

            ' Page two gets the same ID and review flag. Setting DialogResult on this form closes
            ' it when it was shown modally.
            m_form = New frmTabletNCRP2(m_guidID, m_blnReviewMode)
            If m_form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
            m_form.Dispose()

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub cboNCRCategory_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNCRCategory.DropDown
        Dim comboBox As ComboBox = DirectCast(sender, ComboBox)
        ' Static makes one font per form instance that is reused on every drop-down, so opening
        ' the list does not allocate a new font each time.
        Static fntLarge As New System.Drawing.Font("Microsoft Sans Serif", 30.0!)
        comboBox.Font = fntLarge
    End Sub

    Private Sub cboNCRCategory_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles cboNCRCategory.DropDownClosed
        Dim combo As ComboBox = DirectCast(sender, ComboBox)
        Static fntNormal As New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        combo.Font = fntNormal
    End Sub

    Private Sub frmTabletNCR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblUserName.Text = g_strLogonShortName

        If m_blnReviewMode Then
            Me.grbNCRDetail.Enabled = False
        End If

        ' Set before PopulateForm, so a loaded category text can then replace the placeholder
        ' selection.
        cboNCRCategory.SelectedIndex = 0

        Me.txtPileNo.Text = m_strPileNo
        ' Only new records get an enabled pile box, and the pile picker in txtPileNo_Click works
        ' only while it is enabled.
        If m_guidID = Nothing Then
            Me.txtPileNo.Enabled = True
        Else
            PopulateForm()
        End If

    End Sub

    Private Sub btnCamera_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCamera.Click
        Try
            Dim bRet As Boolean
            Dim i As Integer
            Dim iHeight As Integer
            Dim iWidth As Integer

            Cursor = Cursors.WaitCursor
            TopMost = True
            iHeight = Me.pbCaptureImg.Height
            iWidth = Me.pbCaptureImg.Width

            ' The timer starts before the driver connects so it can dismiss the source dialog the
            ' connect may raise.
            Me.tmrCloseVideoSrcDlg.Enabled = True
            Me.m_hHwnd = clsWinAPI.capCreateCaptureWindow(0, &H50000000, 0, 0, 640, 480, Me.pbCaptureImg.Handle.ToInt32, 0)

            bRet = True
            i = 0
            ' Retries the connect every 500 ms. With i starting at 0, it gives up on the eleventh
            ' failed attempt after ten sleeps, about five seconds of waiting.
            Do While clsWinAPI.SendMessage(Me.m_hHwnd, clsWinAPI.WM_CAP_DRIVER_CONNECT, 0, 0) = 0
                i += 1
                If i > 10 Then
                    clsWinAPI.DestroyWindow(Me.m_hHwnd)
                    Cursor = Cursors.Default
                    bRet = False
                    Exit Do
                End If
                Threading.Thread.Sleep(500)
            Loop

            If bRet Then
                clsWinAPI.SendMessage(Me.m_hHwnd, clsWinAPI.WM_CAP_SET_SCALE, 0, 0)
                clsWinAPI.SendMessage(Me.m_hHwnd, clsWinAPI.WM_CAP_SET_PREVIEWRATE, 66, 0)
                ' After connecting, preview is turned on and the capture window is resized to fill
                ' the picture box, using the size read before the window was created.
                clsWinAPI.SendMessage(Me.m_hHwnd, clsWinAPI.WM_CAP_SET_PREVIEW, -1, 0)

                clsWinAPI.SetWindowPos(Me.m_hHwnd, 1, 0, 0, iWidth, iHeight, 6)

                Me.btnCapture.Visible = True
                Me.btnCancelCapture.Visible = True
                Me.btnCamera.Visible = False
            Else
                clsWinAPI.DestroyWindow(Me.m_hHwnd)

                Me.btnCapture.Visible = False
                Me.btnCancelCapture.Visible = False
                Me.btnCamera.Visible = True
            End If

        Catch exception1 As Exception
            clsGeneralMethods.ShowMsg(exception1.Message)
        Finally
            Cursor = Cursors.Default
            TopMost = False
        End Try
    End Sub

    Private Sub btnCancelCapture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelCapture.Click

        ' Leaves preview without keeping an image and restores the single camera button. It also
        ' stops the dialog-dismissing timer.
        clsWinAPI.SendMessage(Me.m_hHwnd, clsWinAPI.WM_CAP_DRIVER_DISCONNECT, 0, 0)
        clsWinAPI.DestroyWindow(Me.m_hHwnd)
        Me.btnCapture.Visible = False
        Me.btnCancelCapture.Visible = False
        Me.btnCamera.Visible = True
        Me.tmrCloseVideoSrcDlg.Enabled = False
    End Sub

    Private Sub btnCapture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCapture.Click
        Try
            Dim iHeight As Integer = pbCaptureImg.Height
            Dim iWidth As Integer = pbCaptureImg.Width

            Cursor = Cursors.WaitCursor
            Me.tmrCloseVideoSrcDlg.Enabled = False

            ' The current frame is copied to the clipboard and read back as a Bitmap. If no bitmap
            ' is present, the capture window stays open so the user can try again.
            clsWinAPI.SendMessage(Me.m_hHwnd, clsWinAPI.WM_CAP_EDIT_COPY, iWidth, iHeight)
            Dim iData1 As IDataObject = Clipboard.GetDataObject
            If iData1.GetDataPresent(GetType(System.Drawing.Bitmap)) Then

                Dim img As Image = DirectCast(iData1.GetData(GetType(System.Drawing.Bitmap)), Bitmap)
                Me.pbCaptureImg.Image = img
                clsWinAPI.SendMessage(Me.m_hHwnd, clsWinAPI.WM_CAP_DRIVER_DISCONNECT, 0, 0)
                clsWinAPI.DestroyWindow(Me.m_hHwnd)

                'Save To File
                Dim strPhotoPath As String = "C:\jdoe\" & System.Guid.NewGuid().ToString() & ".bmp"
                ' m_strPhotoPath is set only after the save succeeds.
                img.Save(strPhotoPath, System.Drawing.Imaging.ImageFormat.Bmp)
                ' A unique GUID file name keeps each capture from overwriting earlier ones.
                Me.m_strPhotoPath = strPhotoPath

                Me.btnCapture.Visible = False
                Me.btnCancelCapture.Visible = False
                Me.btnCamera.Visible = True
            End If

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' While enabled, each tick looks for a window titled "Video Source", picks item index 1 in the
    ''' combo box under "Capture Source", and presses OK. Errors are swallowed so ticks with no
    ''' dialog open do nothing visible.
    ''' </summary>
    Private Sub tmrCloseVideoSrcDlg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseVideoSrcDlg.Tick
        Try
            Dim hWndParent As IntPtr
            Dim hWndOkBtn As IntPtr
            Dim hWndChild As IntPtr
            Dim hWndComboBox As IntPtr

            hWndParent = clsWinAPI.FindWindow(Nothing, "Video Source")
            hWndChild = clsWinAPI.FindWindowEx(hWndParent, IntPtr.Zero, Nothing, "Capture Source")
            'Set focus to the combobox list
            clsWinAPI.SendMessage(hWndChild, clsWinAPI.WM_LBUTTONDBLCLK, IntPtr.Zero, IntPtr.Zero)
            clsWinAPI.SendMessage(hWndChild, clsWinAPI.WM_LBUTTONUP, IntPtr.Zero, IntPtr.Zero)
            'Select the Video
            hWndComboBox = clsWinAPI.FindWindowEx(hWndChild, IntPtr.Zero, "ComboBox", "")
            clsWinAPI.SendMessage(hWndComboBox, clsWinAPI.CB_SETCURSEL, 1, 1)
            hWndOkBtn = clsWinAPI.FindWindowEx(hWndParent, IntPtr.Zero, Nothing, "OK")
            clsWinAPI.SendMessage(hWndOkBtn, clsWinAPI.BM_CLICK, IntPtr.Zero, IntPtr.Zero)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the pile list only while the box is enabled and copies the chosen pile number back
    ''' only on OK.
    ''' </summary>
    Private Sub txtPileNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPileNo.Click
        If Me.txtPileNo.Enabled Then
            Using frm As New frmTabletPileList
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.txtPileNo.Text = frm.PileNumber
                End If
            End Using
        End If
    End Sub

    Private Sub txtNCRRefPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNCRRefPre.Click
        Dim txt As TextBox = DirectCast(sender, TextBox)

        ' The numeric keypad starts from the current text, and the field changes only when the
        ' keypad returns OK.
        Using num As New frmKeypadNumeric("Enter NCR Ref #:", txt.Text, False)
            If num.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txt.Text = num.Value
            End If
        End Using
    End Sub

    Private Sub txtNCRRefSuf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNCRRefSuf.Click
        ' Same OK-only pattern, using the alphabetic keypad seeded with the existing suffix.
        Using alpha As New frmKeypadAlpha("Enter NCR Ref:")
            alpha.Value = Me.txtNCRRefSuf.Text
            If alpha.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtNCRRefSuf.Text = alpha.Value
            End If
        End Using
    End Sub

    Private Sub txtNCRDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNCRDescription.Click
        ' The description is edited through the same alphabetic keypad and is kept untrimmed when
        ' saved.
        Using alpha As New frmKeypadAlpha("Enter Equipment No:")
            alpha.Value = Me.txtNCRDescription.Text
            If alpha.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtNCRDescription.Text = alpha.Value
            End If
        End Using
    End Sub

End Class
