''' <summary>
''' Two shared functions each clear one table through g_strSqlCeConnString with
''' SQLCEExecuteNonQuery, then pass FillDeviceDatabase g_strConnectionString, g_strSqlCeConnString,
''' the same table name and a SELECT over that table. Any exception in either step is swallowed and
''' turns the result into False.
''' </summary>
Public Class clsActiveSync
#Region "Synchronize Database"

    Public Shared Function SyncToMobileUser() As Boolean
        Dim bReturn As Boolean = True
        Try
            Dim strSQLCEText As String
            Dim strSQLText As String

            strSQLCEText = "DELETE FROM Users"

            SQLCEExecuteNonQuery(g_strSqlCeConnString, strSQLCEText)

            ' Only rows with IsActive = 1 are selected, whereas StoreLocation selects every row.
            strSQLText = "SELECT * FROM [Users] WHERE [IsActive] = 1"
            FillDeviceDatabase(g_strConnectionString, g_strSqlCeConnString, "Users", strSQLText)

        Catch ex As Exception
            ' An exception after the DELETE leaves that table emptied.
            bReturn = False
        End Try

        Return bReturn
    End Function

    Public Shared Function SyncToMobileStoreLocation() As Boolean
        Dim bReturn As Boolean = True
        Try
            Dim strSQLCEText As String
            Dim strSQLText As String

            strSQLCEText = "DELETE FROM StoreLocation"
            SQLCEExecuteNonQuery(g_strSqlCeConnString, strSQLCEText)

            strSQLText = "SELECT * FROM [StoreLocation]"
            FillDeviceDatabase(g_strConnectionString, g_strSqlCeConnString, "StoreLocation", strSQLText)

        Catch ex As Exception
            bReturn = False
        End Try
        Return bReturn
    End Function


#End Region

End Class
