''' <summary>
''' Lets the user pick the current store location from a combo box bound to the store location
''' table. Saving copies the pick into the global location ID and name, then saves them to app
''' settings. Load and Refresh both call LoadLocation, which rebinds the list and preselects the
''' saved global location ID. Save writes nothing unless a non-empty value is selected. In tablet
''' mode the form and the open drop-down use larger fonts.
''' </summary>
Public Class frmLocation
    ''' <summary>
    ''' Set only by the one-argument constructor; stays empty otherwise.
    ''' </summary>
    Private m_SoftwareVersion As String = ""
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal SWVer As String)
        InitializeComponent()
        m_SoftwareVersion = SWVer
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' SelectedValue is Nothing when the list is empty or nothing is chosen; then nothing is
        ' written and the form stays open.
        If cboLocation.SelectedValue Is Nothing OrElse cboLocation.SelectedValue.ToString = "" Then
            MessageBox.Show("Please select a location. If you cannot see any locations in the list, please sync data from the headquarters!")
            Exit Sub
        Else
            g_strCurrentLocationID = cboLocation.SelectedValue.ToString
            g_strCurrentLocationName = cboLocation.Text
        End If


        ' The globals are set first, then mirrored into the app settings before SaveSettings runs.
        g_AppSettings.CurrentLocationID = g_strCurrentLocationID ' save local values to app settings
        g_AppSettings.CurrentLocationName = g_strCurrentLocationName
        g_AppSettings.SaveSettings()

        Me.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_ApplicationMode = mdlDeclaration.ApplicationMode.Tablet Then
            Me.Font = New Font("", 12)
        End If
        LoadLocation()
    End Sub

    Private Sub LoadLocation()
        Dim dtbLocation As DataTable = clsDBStoreLocation.GetStoreLocationList
        cboLocation.DataSource = dtbLocation
        cboLocation.DisplayMember = "StoreName"
        cboLocation.ValueMember = "LocationID"
        ' An empty global ID leaves nothing selected. Otherwise New Guid parses the string,
        ' throwing if it is not a GUID, and the result is matched against the LocationID column.
        cboLocation.SelectedValue = If(mdlDeclaration.g_strCurrentLocationID = "", Nothing, New Guid(mdlDeclaration.g_strCurrentLocationID))
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LoadLocation()
        ' The count is checked after rebinding, so zero means the location table returned no rows.
        If cboLocation.Items.Count = 0 Then
            MessageBox.Show("There is no location records in the database. Please sync your local database to the headquarters!")
        End If
    End Sub

    Private Sub cboLocation_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.DropDown
        If mdlDeclaration.g_ApplicationMode = ApplicationMode.Tablet Then
            Dim cbo As ComboBox = sender
            ' Static creates one font per handler on the first tablet drop-down and reuses it. The
            ' list opens at size 30 and goes back to 12 when it closes.
            Static fntLarge As New Font("Microsoft Sans Serif", 30)
            cbo.Font = fntLarge

        End If
    End Sub

    Private Sub cboLocation_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.DropDownClosed
        If mdlDeclaration.g_ApplicationMode = ApplicationMode.Tablet Then
            Dim cbo As ComboBox = sender
            Static fntNormal As New Font("Microsoft Sans Serif", 12)
            cbo.Font = fntNormal

        End If
    End Sub
End Class
