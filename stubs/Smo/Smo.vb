' Stand-in for SQL Server Management Objects (Microsoft.SqlServer.Management.Smo and .Common),
' which the program uses only to list servers and their databases. The served SMO package does
' not run under Mono, so this lists them itself: servers by asking the SQL Server Browser of this
' machine (UDP port 1434; no network broadcast), databases through SqlClient.
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.SqlServer.Management.Common

Namespace Microsoft.SqlServer.Management.Smo

    Public NotInheritable Class SmoApplication
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The instances that the SQL Server Browser on this machine names, one row each (Name,
        ''' Server, Instance); none when no Browser answers within a second.
        ''' </summary>
        Public Shared Function EnumAvailableSqlServers(ByVal localOnly As Boolean) As DataTable
            Dim dt As New DataTable("SqlServers")
            dt.Columns.Add("Name")
            dt.Columns.Add("Server")
            dt.Columns.Add("Instance")
            Using udp As New UdpClient()
                udp.Client.ReceiveTimeout = 1000
                Try
                    udp.Connect(IPAddress.Loopback, 1434)
                    udp.Send({CByte(3)}, 1)
                    Dim ep As IPEndPoint = Nothing
                    Dim ab = udp.Receive(ep)
                    ' The answer: one byte 5, a two-byte length, then "Key;Value;...;;" per instance.
                    For Each strInstance In Text.Encoding.ASCII.GetString(ab, 3, ab.Length - 3).Split({";;"}, StringSplitOptions.RemoveEmptyEntries)
                        Dim astrParts = strInstance.Split(";"c)
                        Dim dic As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        For i = 0 To astrParts.Length - 2 Step 2
                            dic(astrParts(i)) = astrParts(i + 1)
                        Next
                        If Not dic.ContainsKey("ServerName") Then Continue For
                        Dim strInstanceName = If(dic.ContainsKey("InstanceName"), dic("InstanceName"), "MSSQLSERVER")
                        dt.Rows.Add(If(strInstanceName.Equals("MSSQLSERVER", StringComparison.OrdinalIgnoreCase), dic("ServerName"), dic("ServerName") & "\" & strInstanceName), dic("ServerName"), strInstanceName)
                    Next
                Catch ex As SocketException
                    ' No Browser answered: no server to list.
                End Try
            End Using
            Return dt
        End Function
    End Class

    Public Class Server
        Public Sub New(ByVal name As String)
            ConnectionContext = New ServerConnection(name)
        End Sub

        Public ReadOnly Property ConnectionContext As ServerConnection

        ''' <summary>The databases of the server, read from sys.databases in master.</summary>
        Public ReadOnly Property Databases As IEnumerable(Of Database)
            Get
                Dim lstDatabases As New List(Of Database)
                Using cn = ConnectionContext.OpenMaster(), cmd As New SqlCommand("SELECT name FROM sys.databases", cn), rdr = cmd.ExecuteReader()
                    While rdr.Read()
                        lstDatabases.Add(New Database(rdr.GetString(0)))
                    End While
                End Using
                Return lstDatabases
            End Get
        End Property
    End Class

    Public Class Database
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
    End Class

End Namespace

Namespace Microsoft.SqlServer.Management.Common

    Public Class ServerConnection
        Private ReadOnly m_strServer As String

        Friend Sub New(ByVal serverName As String)
            m_strServer = serverName
        End Sub

        Public Property LoginSecure As Boolean = True
        Public Property Login As String = ""
        Public Property Password As String = ""

        Friend Function OpenMaster() As SqlConnection
            Dim csb As New SqlConnectionStringBuilder With {.DataSource = m_strServer, .InitialCatalog = "master"}
            If LoginSecure Then
                csb.IntegratedSecurity = True
            Else
                csb.UserID = Login
                csb.Password = Password
            End If
            Dim cn As New SqlConnection(csb.ConnectionString)
            cn.Open()
            Return cn
        End Function

        ''' <summary>Opens a connection to the server, kept until Disconnect; an error if the login is refused.</summary>
        Public Sub Connect()
            m_cnOpen = OpenMaster()
        End Sub

        Private m_cnOpen As SqlConnection

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return m_cnOpen IsNot Nothing AndAlso m_cnOpen.State = ConnectionState.Open
            End Get
        End Property

        Public Sub Disconnect()
            If m_cnOpen IsNot Nothing Then m_cnOpen.Dispose()
            m_cnOpen = Nothing
        End Sub
    End Class

End Namespace
