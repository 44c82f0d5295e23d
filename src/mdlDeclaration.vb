Option Strict On
Imports OpenNETCF.Desktop.Communication
Imports DigitalPilingSystem.clsDBzMenuTabConfig
Imports DigitalPilingSystem.clsDBzMenuPCConfig
Imports DigitalPilingSystem.clsDBzConfiguration
Imports System
Imports System.IO

Module mdlDeclaration

    ''' <summary>
    ''' Resolves the folder that holds the running assembly's file rather than the current working
    ''' directory, so the result does not depend on how or from where the program was started.
    ''' </summary>
    Friend ReadOnly Property AppPath() As String
        Get
            ' Decare variables
            Dim strPath As String

            ' Get directory path
            strPath = Path.GetDirectoryName( _
                System.Reflection.Assembly.GetExecutingAssembly.Location)

            ' Return our result
            Return strPath
        End Get
    End Property

    ''' <summary>
    ''' Name of the subfolder under the user's temp directory that both GetTempPath overloads use.
    ''' </summary>
    Private Const g_constTEMPCSVDIRECTORY As String = "ValtatiaPicking"
    ''' <summary>
    ''' Joins the given file name onto the temp subfolder. The private overload runs first, so the
    ''' folder exists before the caller writes to the path; for example "pick.csv" gives &lt;system
    ''' temp&gt;\&lt;subfolder&gt;\pick.csv.
    ''' </summary>
    Public Function GetTempPath(ByVal strFileName As String) As String
        Return Path.Combine(GetTempPath(), strFileName)
    End Function

    ''' <summary>
    ''' Creates the subfolder on demand and skips creation when it already exists, so repeated calls
    ''' do not fail and always return the same path.
    ''' </summary>
    Private Function GetTempPath() As String
        Dim strTempFolderPath As String = Path.Combine(Path.GetTempPath(), g_constTEMPCSVDIRECTORY)
        If Not (Directory.Exists(strTempFolderPath)) Then
            Directory.CreateDirectory(strTempFolderPath)
        End If
        Return strTempFolderPath
    End Function

    Public Enum ApplicationMode
        LocalStores
        Headquarters
        Tablet
    End Enum

    ''' <summary>
    ''' Values held in g_DeviceSynchronised. The ActiveSync handlers below set Connected when a link
    ''' becomes active and JustDisconnected when it drops, so callers can tell a fresh drop apart
    ''' from the settled Disconnected state.
    ''' </summary>
    Public Enum DeveiceConnStatus
        ProgramStart
        JustDisconnected
        Disconnected
        NewConnection
        Connected
    End Enum

    Public Enum PileDrivenType
        InitialDrive
        ReDrive
        Both
    End Enum

    ''' <summary>
    ''' Module-level Public fields are shared by the whole program without qualification, so any
    ''' form can read or overwrite them and each one holds a single value for the running process.
    ''' </summary>
    Public g_strLabelDiameter As String
    Public g_FirstRun As String
    Public g_ApplicationMode As ApplicationMode

    Public g_PipeCollection As System.Collections.Specialized.StringCollection
    Public g_strVirtualKeyBoardPath As String

    Public g_guidWheatStoneLocation As Guid
    Public g_strConnectionString As String
    Public g_strSqlCeConnString As String
    Public g_Bartender As clsBartender

    'Password
    Public g_strEncryptedPassword As String

    ' Connection status and ActiveSync object
    Public g_strCurrentLocationID As String
    Public g_strCurrentLocationName As String
    Public g_DeviceSynchronised As DeveiceConnStatus


    'Configuration setting declaration
    Public g_DPSConfiguration As clsDBzConfiguration.clsDrzConfiguration
    Public g_DPSMenuPCConfig As clsDBzMenuPCConfig.clsDtzMenuPCConfig
    Public g_DPSMenuTabConfig As clsDtzMenuTabConfig

    'PC Printer Name
    Public g_strPrinterName As String
    Public g_strNoOfCopies As String
    Public g_strScannerPort As String
    Public g_guidUserLogonID As Guid

    Public g_strUserPassword As String

    Public g_strLogonFirstName As String
    Public g_strLogonLastName As String
    Public g_strLogonShortName As String
    Public g_strLogonFullName As String

    Public g_strJoiningHeat As String

    'Sync value
    Public g_strWebServiceURI As String
    Public g_strWebServiceUser As String
    Public g_strWebServicePass As String
    Public g_strServerConnectionString As String

    Public g_strSyncScopeName As String
    Public g_strSyncScopeTableNames As String
    Public g_strSyncReScopeTableNames As String

    ''' <summary>
    ''' Despite its str prefix, this is a Boolean flag and not text.
    ''' </summary>
    Public g_strAutoSyncMode As Boolean

    'Transfer In Param
    Public g_strTransferCondition As String
    Public g_strTransferComment As String
    Public g_strModeOfFailure As String

    Public Const g_constADMINPASS As String = "ADMIN_PASSWORD_PLACEHOLDER"
    Public Const g_constGOODCONDITION As String = "Good"
    Public Const g_constDAMAGECONDITION As String = "Damaged"


    ''' <summary>
    ''' Transfer codes are kept as strings, so comparisons are textual; "300" matches only the exact
    ''' text, not " 300" or the integer 300.
    ''' </summary>
    Public Const g_constTRANSFERIN As String = "300"
    Public Const g_constTRANSFEROUT As String = "350"
    Public Const g_constSYNCINGSTATUS As String = "Syncing Data"
    Public g_arrListTransferInRemovedList As System.Collections.ArrayList


    ' Activesync Manager for Tablet
    Public WithEvents x_rapi As OpenNETCF.Desktop.Communication.RAPI
    Public WithEvents x_Activesync As OpenNETCF.Desktop.Communication.ActiveSync

    ''' <summary>
    ''' Opens the RAPI connection first and sets Connected only if Connect returns without throwing;
    ''' on failure it shows the message and leaves the previous status unchanged.
    ''' </summary>
    Private Sub x_Activesync_Active() Handles x_Activesync.Active
        Try
            x_rapi.Connect()
            g_DeviceSynchronised = DeveiceConnStatus.Connected
        Catch ex As Exception
            MessageBox.Show("m_activesync_Active : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A drop that arrives while the status is still ProgramStart is ignored, so a disconnect event
    ''' at startup is not reported as JustDisconnected; every other state becomes JustDisconnected.
    ''' </summary>
    Private Sub x_Activesync_Disconnect() Handles x_Activesync.Disconnect
        Try
            If g_DeviceSynchronised = DeveiceConnStatus.ProgramStart Then
                'do nothing
            Else
                g_DeviceSynchronised = DeveiceConnStatus.JustDisconnected
            End If
        Catch ex As Exception
            MessageBox.Show("x_Activesync_Disconnect :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new list on each call, so a caller can sort, add or remove entries without
    ''' affecting other callers. Entries come back in the order added and are upper case except
    ''' "Ghana", which matters for case-sensitive lookups.
    ''' </summary>
    Public Function GetCountryList() As List(Of String)
        Dim lstCountry As List(Of String) = New List(Of String)
        lstCountry.Add("AFGHANISTAN")
        lstCountry.Add("ALGERIA")
        lstCountry.Add("AMERICAN SAMOA")
        lstCountry.Add("ANGOLA")
        lstCountry.Add("ARGENTINA")
        lstCountry.Add("AUSTRALIA")
        lstCountry.Add("AUSTRIA")
        lstCountry.Add("BANGLADESH")
        lstCountry.Add("BELGIUM")
        lstCountry.Add("BOLIVIA")
        lstCountry.Add("BRAZIL")
        lstCountry.Add("BULGARIA")
        lstCountry.Add("BURMA")
        lstCountry.Add("CAMBODIA")
        lstCountry.Add("CANADA")
        lstCountry.Add("CHAD")
        lstCountry.Add("CHILE")
        lstCountry.Add("CHINA")
        lstCountry.Add("COLUMBIA")
        lstCountry.Add("CONGO")
        lstCountry.Add("COSTA RICA")
        lstCountry.Add("CUBA")
        lstCountry.Add("CYPRUS")
        lstCountry.Add("CZECHOSLOVAKIA")
        lstCountry.Add("DENMARK")
        lstCountry.Add("DOMINICAN REPUBLIC")
        lstCountry.Add("ECUADOR")
        lstCountry.Add("EGYPT")
        lstCountry.Add("EL SALVADOR")
        lstCountry.Add("ENGLAND")
        lstCountry.Add("ETHOPIA")
        lstCountry.Add("FINLAND")
        lstCountry.Add("FRANCE")
        lstCountry.Add("GERMANY")
        lstCountry.Add("Ghana")
        lstCountry.Add("GREECE")
        lstCountry.Add("GRENADA")
        lstCountry.Add("GUATEMALA")
        lstCountry.Add("GUINEA")
        lstCountry.Add("GUYANA")
        lstCountry.Add("HAITI")
        lstCountry.Add("HONDURAS")
        lstCountry.Add("HUNGARY")
        lstCountry.Add("ICELAND")
        lstCountry.Add("INDIA")
        lstCountry.Add("INDONESIA")
        lstCountry.Add("IRAN")
        lstCountry.Add("IRAQ")
        lstCountry.Add("IRELAND")
        lstCountry.Add("ISRAEL")
        lstCountry.Add("ITALY")
        lstCountry.Add("IVORY COAST")
        lstCountry.Add("JAMAICA")
        lstCountry.Add("JAPAN")
        lstCountry.Add("JORDAN")
        lstCountry.Add("KAMPUCHEA")
        lstCountry.Add("KENYA")
        lstCountry.Add("KOREA")
        lstCountry.Add("KUWAIT")
        lstCountry.Add("LAOS")
        lstCountry.Add("LEBANON")
        lstCountry.Add("LIBYA")
        lstCountry.Add("MADAGASCAR")
        lstCountry.Add("MALAYSIA")
        lstCountry.Add("MEXICO")
        lstCountry.Add("MIDWAY ISLAND")
        lstCountry.Add("MONGOLIA")
        lstCountry.Add("MOROCCO")
        lstCountry.Add("MOZAMBIQUE")
        lstCountry.Add("NEPAL")
        lstCountry.Add("NETHERLANDS")
        lstCountry.Add("NEW ZEALAND")
        lstCountry.Add("NICARAGUA")
        lstCountry.Add("NIGERIA")
        lstCountry.Add("NORTH KOREA")
        lstCountry.Add("NORTHERN IRELAND")
        lstCountry.Add("NORWAY")
        lstCountry.Add("PACIFIC ISLANDS")
        lstCountry.Add("PAKISTAN")
        lstCountry.Add("PANAMA")
        lstCountry.Add("PARAGUAY")
        lstCountry.Add("PERU")
        lstCountry.Add("PHILIPPINES")
        lstCountry.Add("POLAND")
        lstCountry.Add("PORTUGAL")
        lstCountry.Add("PUERTO RICO")
        lstCountry.Add("ROMANIA")
        lstCountry.Add("RUSSIA")
        lstCountry.Add("SAUDI ARABIA")
        lstCountry.Add("SCOTLAND")
        lstCountry.Add("SENEGAL")
        lstCountry.Add("SINGAPORE")
        lstCountry.Add("SOUTH AFRICA")
        lstCountry.Add("SOUTH KOREA")
        lstCountry.Add("SPAIN")
        lstCountry.Add("SRI LANKA")
        lstCountry.Add("SUDAN")
        lstCountry.Add("SWEDEN")
        lstCountry.Add("SWITZERLAND")
        lstCountry.Add("SYRIA")
        lstCountry.Add("TAIWAN")
        lstCountry.Add("TANZANIA")
        lstCountry.Add("THAILAND")
        lstCountry.Add("TRINIDAD")
        lstCountry.Add("TUNISIA")
        lstCountry.Add("TURKEY")
        lstCountry.Add("U.S.A")
        lstCountry.Add("UGANDA")
        lstCountry.Add("UNITED KINGDOM")
        lstCountry.Add("UNKNOWN")
        lstCountry.Add("URUGUAY")
        lstCountry.Add("VATICAN CITY")
        lstCountry.Add("VENEZUELA")
        lstCountry.Add("VIETNAM")
        lstCountry.Add("VIRGIN ISLANDS")
        lstCountry.Add("WAKE ISLAND")
        lstCountry.Add("WALES")
        lstCountry.Add("YEMEN-ADEN")
        lstCountry.Add("YEMEN-SANA")
        lstCountry.Add("YUGOSLAVIA")
        lstCountry.Add("ZAIRE")
        lstCountry.Add("ZAMBIA")
        lstCountry.Add("ZIMBABWE")
        Return lstCountry
    End Function

End Module
