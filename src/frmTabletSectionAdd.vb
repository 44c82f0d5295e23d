''' <summary>
''' A dialog for entering or editing one section (first, second or third) of a pile installation
''' record. The caller passes the record ID and an edit flag to the constructor, then must set the
''' four section properties before showing the form, because Load reads them to fill the title, text
''' boxes and date picker. The Add button validates the input and writes only the column set that
''' matches SectionPosition. It then closes with OK, while Cancel closes with Cancel. Clicking
''' either text box opens a numeric keypad whose result replaces that box's text.
''' </summary>
Public Class frmTabletSectionAdd

    ''' <summary>
    ''' Identifies the record that btnAdd_Click updates.
    ''' </summary>
    Private m_guidPipeRecordID As Guid
    Private m_blnIsEdit As Boolean

    Public Sub New(ByVal guidPipeRecordID As Guid, ByVal blnIsEdit As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidPipeRecordID = guidPipeRecordID
        m_blnIsEdit = blnIsEdit
    End Sub

    ''' <summary>
    ''' Held as text but compared with the numbers 1, 2 and 3, so "2" selects the second-section
    ''' columns.
    ''' </summary>
    Public Property SectionPosition As String
    Public Property SectionCastDate As Date
    Public Property SectionNo As String
    Public Property SectionLength As Decimal

    Private Sub frmTabletSectionAdd_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try
            ' Edit mode only relabels the button; saving follows the same update path either way.
            If m_blnIsEdit = True Then
                btnAdd.Text = "Update"
            End If
            PopulateForm()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try

    End Sub

    Private Sub PopulateForm()

        Dim strSection As String

        ' Builds the title from the position, so "1" gives "1st Section" and "4" falls to the else
        ' branch and gives "4th Section".
        Select Case SectionPosition
            Case 1
                strSection = "1st Section"
            Case 2
                strSection = "2nd Section"
            Case 3
                strSection = "3rd Section"
            Case Else
                strSection = SectionPosition.ToString & "th Section"
        End Select

        Me.lblSectionTitle.Text = strSection

        Me.txtSectionLength.Text = SectionLength
        Me.txtSectionNo.Text = SectionNo

        'Cast Date
        Try
            ' The picker throws if the value is outside its allowed range, as the unset Date
            ' default of year 1 is. The empty catch then leaves the picker on its existing value.
            Me.dtpDate.Value = SectionCastDate
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when at least one installation record with this pile number exists at the
    ''' current location.
    ''' </summary>
    Private Function CheckPileUsed(strPileNo As String) As Boolean

        Dim dtTemp As DataTable
        ' g_strCurrentLocationID must hold GUID text, or New Guid throws a FormatException.
        Dim guidLocationID As Guid = New Guid(g_strCurrentLocationID)

        Dim paramList As New List(Of SqlClient.SqlParameter)
        paramList.Add(New SqlClient.SqlParameter("@PileNumber", strPileNo))
        paramList.Add(New SqlClient.SqlParameter("@LocationID", New Guid(g_strCurrentLocationID)))
        dtTemp = clsDBPileInstallationRecord.GetDataTable(paramList.ToArray)

        If dtTemp.Rows.Count > 0 Then
            Return True
        End If

        Return False

    End Function

    'Add Section
    Private Sub btnAdd_Click(sender As Object, e As System.EventArgs) Handles btnAdd.Click

        Try

            'Validation
            Dim strSectionLength As String = Me.txtSectionLength.Text.Trim
            Dim strSectionNo As String = Me.txtSectionNo.Text.Trim

            ' Comparing the formatted day ignores the time, so a picker at 09:00 today matches a
            ' current time of 16:30 and triggers the prompt.
            If dtpDate.Value.ToString("dd-MMM-yyyy") = Date.Now.ToString("dd-MMM-yyyy") Then
                If clsGeneralMethods.ShowMsg("Are you sure Section Cast Date is Today date?", "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If


            If strSectionNo.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Section #")
                Exit Sub
            End If

            If strSectionLength.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Section Length")
                Exit Sub
            End If

            Try
                ' Text that does not parse makes Parse throw. The empty catch skips the zero
                ' prompt, and the text is still sent unchanged below.
                If Convert.ToDouble(Decimal.Parse(strSectionLength)) = 0 Then
                    If clsGeneralMethods.ShowMsg("Are you sure Section Length is 0?", "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
            End Try


            Dim paramList As New List(Of SqlClient.SqlParameter)

            ' Position 1 uses unsuffixed parameter names, while 2 and 3 add their number. Any
            ' other position adds no parameters, and Update is still called.
            Select Case SectionPosition

                Case 1
                    paramList.Add(New SqlClient.SqlParameter("@SectionNo", strSectionNo))
                    paramList.Add(New SqlClient.SqlParameter("@PitchedLength", strSectionLength))
                    paramList.Add(New SqlClient.SqlParameter("@SectionCastDate", Me.dtpDate.Value))
                Case 2
                    paramList.Add(New SqlClient.SqlParameter("@SectionNo2", strSectionNo))
                    paramList.Add(New SqlClient.SqlParameter("@PitchedLength2", strSectionLength))
                    paramList.Add(New SqlClient.SqlParameter("@SectionCastDate2", Me.dtpDate.Value))
                Case 3
                    paramList.Add(New SqlClient.SqlParameter("@SectionNo3", strSectionNo))
                    paramList.Add(New SqlClient.SqlParameter("@PitchedLength3", strSectionLength))
                    paramList.Add(New SqlClient.SqlParameter("@SectionCastDate3", Me.dtpDate.Value))

            End Select

            'Update Database
            clsDBPileInstallationRecord.Update(m_guidPipeRecordID, paramList.ToArray)

            ' Setting DialogResult closes the modal form. This line runs only if Update returned
            ' without throwing.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub txtSectionNo_Click(sender As Object, e As System.EventArgs) Handles txtSectionNo.Click
        ' The box changes only when the keypad closes with OK. Disposing it through Using releases
        ' the keypad form after each use.
        Using objKeyPad As New frmKeypadNumeric("Enter Section #:", txtSectionNo.Text, False)

            If objKeyPad.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    txtSectionNo.Text = objKeyPad.Value
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            End If
        End Using
    End Sub

    Private Sub txtSectionLength_Click(sender As Object, e As System.EventArgs) Handles txtSectionLength.Click
        Using objKeyPad As New frmKeypadNumeric("Enter Section Length:", txtSectionLength.Text)

            If objKeyPad.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' "N3" gives three decimals plus group separators, so 1234.5 becomes
                    ' "1,234.500" under an English culture. Decimal.Parse in btnAdd_Click accepts
                    ' these separators by default.
                    txtSectionLength.Text = objKeyPad.Value.ToString("N3")
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            End If
        End Using
    End Sub
End Class
