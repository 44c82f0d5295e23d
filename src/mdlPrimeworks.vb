Option Strict On
Imports Primeworks.DesktopSqlCe
' Purpose   : Functions for Primeworks
Imports Primeworks
Imports System.Data.SqlClient
Module mdlPrimeworks

	''' <summary>
	''' Opens and returns a live connection typed as Object, so callers must cast it back to
	''' SqlCeConnection. The license has to be attached before Open. The caller owns the open
	''' connection and releases it with closeSqlCeConnection. Any failure is rethrown as a plain
	''' Exception carrying the function name and message, and the original exception type is lost.
	''' </summary>
	Public Function openSqlCeConnection(ByVal strConn As String) As Object
		Dim sqlCeConnRetu As SqlCeConnection = Nothing
		Dim ln As License
		Dim strConnString As String
		Try
			ln = New License("Valtatia PTY LTD", "YOUR-LICENSE-KEY")

			strConnString = strConn

			sqlCeConnRetu = New SqlCeConnection(strConnString)
			sqlCeConnRetu.License = ln
			sqlCeConnRetu.Open()

		Catch ex As Exception
			Throw New Exception("openSqlCeConnection() : " & ex.Message)
		End Try
		Return sqlCeConnRetu
	End Function

	''' <summary>
	''' Closes and then disposes the connection; the ByRef variable is not cleared, so the returned
	''' object is the disposed connection.
	''' </summary>
	Public Function closeSqlCeConnection(ByRef sqlCeConn As SqlCeConnection) As Object
		Try
			sqlCeConn.Close()
			sqlCeConn.Dispose()
		Catch ex As Exception
			Throw New Exception("closeSqlCeConnection() : " & ex.Message)
		End Try
		Return sqlCeConn
	End Function

	''' <summary>
	''' Loads the database schema before filling, then reads every row of the table into a DataTable
	''' named after the table; errors are rethrown with the function name prefixed.
	''' </summary>
	Public Function readTable(ByRef sqlCeConn As SqlCeConnection, ByVal tableName As String) As DataSet
		Dim sdaReadTable As SqlCeDataAdapter
		Dim sqlCeDb As SqlCeDatabase
		Dim dsReturn As New DataSet
		Try
			sqlCeDb = sqlCeConn.SqlCeDatabase

			sqlCeDb.LoadSchema()

			dsReturn = New DataSet
			sdaReadTable = New SqlCeDataAdapter("SELECT * FROM " & tableName, sqlCeConn)
			sdaReadTable.Fill(dsReturn, tableName)
		Catch ex As Exception
			Throw New Exception("readTable() : " & ex.Message)
		End Try
		Return dsReturn
	End Function

	''' <summary>
	''' Deletes every row of the table. The returned DataSet is always empty, and errors are
	''' rethrown with the function name prefixed.
	''' </summary>
	Public Function clearTable(ByRef sqlCeConn As SqlCeConnection, ByVal tableName As String) As DataSet
		Dim dsReturn As New DataSet 'Dummy
		Dim sqlCeCmd As SqlCeCommand = Nothing

		Try
			sqlCeCmd = New SqlCeCommand
			sqlCeCmd.CommandText = "DELETE FROM " & tableName
			sqlCeCmd.Connection = sqlCeConn
			sqlCeCmd.ExecuteNonQuery()
		Catch ex As Exception
			Throw New Exception("clearTable() : " & ex.Message)
		End Try

		Return dsReturn
	End Function

	''' <summary>
	''' Runs the statement on an already open connection. On error it shows a message box and
	''' returns False instead of throwing, so the call waits on the user when it fails.
	''' </summary>
	Public Function executeNonQuery(ByRef sqlceConn As SqlCeConnection, ByVal strSql As String) As Boolean
		Dim isSuccess As Boolean = True
		Dim sqlCeCmd As SqlCeCommand = Nothing
		Try
			sqlCeCmd = New SqlCeCommand

			sqlCeCmd.CommandText = strSql
			sqlCeCmd.Connection = sqlceConn
			sqlCeCmd.ExecuteNonQuery()
		Catch ex As Exception
			isSuccess = False
			MsgBox("executeNonQuery() : " & ex.Message)
		End Try
		Return isSuccess
	End Function

	''' <summary>
	''' Returns the first column of the first row. On error it shows a message box and returns
	''' Nothing, so callers must handle Nothing.
	''' </summary>
	Public Function executeScalar(ByRef sqlceConn As SqlCeConnection, ByVal strsql As String) As Object
		Dim objReturn As Object = Nothing
		Dim sqlCeCmd As SqlCeCommand = Nothing

		Try
			sqlCeCmd = New SqlCeCommand
			sqlCeCmd.CommandText = strsql
			sqlCeCmd.Connection = sqlceConn
			objReturn = sqlCeCmd.ExecuteScalar()
		Catch ex As Exception
			MsgBox("executeScalar() : " & ex.Message)
		End Try

		Return objReturn
	End Function

	''' <summary>
	''' Errors are shown in a message box rather than thrown, so a failed query returns an empty
	''' DataSet.
	''' </summary>
	Public Function returnDataset(ByRef sqlCeConn As SqlCeConnection, ByVal strSql As String) As DataSet
		Dim dsReturn As New DataSet("Table")
		Dim sqlCeDb As SqlCeDatabase
		Dim sdaReadTable As SqlCeDataAdapter
		Try
			sqlCeDb = sqlCeConn.SqlCeDatabase
			sqlCeDb.LoadSchema()


			' Replaces the DataSet created above, so the returned set carries the default name and
			' only its DataTable is named "Table".
			dsReturn = New DataSet
			sdaReadTable = New SqlCeDataAdapter(strSql, sqlCeConn)
			sdaReadTable.Fill(dsReturn, "Table")
		Catch ex As Exception
			MsgBox("readTable() : " & ex.Message)
		End Try
		Return dsReturn
	End Function

	Public Function checkDatabaseExists(ByVal strConn As String) As Boolean


	End Function

  ''' <summary>
  ''' Self-contained: it opens its own connection, runs one statement, and in Finally disposes the
  ''' command and closes the connection whether the statement succeeded or not. Errors are only
  ''' shown to the user, so the caller gets no failure signal.
  ''' </summary>
  Public Sub SQLCEExecuteNonQuery(ByVal strConnectionString As String, ByVal strQuery As String)
    Dim sqlceConn As SqlCeConnection = Nothing
    Dim ln As License
    Dim sqlceCmd As SqlCeCommand = Nothing

    Try
      ln = New License("Valtatia PTY LTD", "YOUR-LICENSE-KEY")

      sqlceConn = New SqlCeConnection(strConnectionString)

      sqlceConn.License = ln
      sqlceConn.Open()
      sqlceCmd = New SqlCeCommand(strQuery, sqlceConn)

      sqlceCmd.ExecuteNonQuery()

    Catch ex As SqlCeException
      MessageBox.Show(ex.Message, "SQLCE Exception")
    Catch ex As Exception
      MessageBox.Show(ex.Message, "Exception")
    Finally
      If sqlceCmd IsNot Nothing Then sqlceCmd.Dispose()
      If sqlceConn IsNot Nothing Then sqlceConn.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Copies a server query's rows into a device table. It opens the local connection and database,
  ''' opens a batch insert on the target table, then streams the SQL Server reader into it, so the
  ''' reader's columns must fit the target table. Errors are shown by type, and Finally releases
  ''' each object that was created, device side first.
  ''' </summary>
  Public Sub FillDeviceDatabase(ByVal strSQLConnectionString As String, ByVal strSQLCEConnectionString As String, ByVal strDeviceTable As String, ByVal strSQLQuery As String)
    Dim sqlceConn As SqlCeConnection = Nothing
    Dim ln As New License("Valtatia PTY LTD", "YOUR-LICENSE-KEY")
    Dim sqlceDB As SqlCeDatabase = Nothing
    Dim sqlceBI As SqlCeBatchInsert = Nothing
    Dim sqlCmd As SqlCommand = Nothing
    Dim sqlConn As SqlConnection = Nothing
    Dim sqlRead As SqlDataReader = Nothing

    Try
      sqlceConn = New SqlCeConnection(strSQLCEConnectionString)

      sqlceConn.License = ln
      sqlceConn.Open()

      sqlceDB = sqlceConn.SqlCeDatabase
      sqlceDB.Open()

      ' The batch insert must be opened on the target table before Execute is given the reader.
      sqlceBI = New SqlCeBatchInsert(sqlceDB)
      sqlceBI.Open(strDeviceTable)

      sqlConn = New SqlConnection(strSQLConnectionString)
      sqlConn.Open()
      sqlCmd = New SqlCommand(strSQLQuery, sqlConn)
      sqlRead = sqlCmd.ExecuteReader

      sqlceBI.Execute(sqlRead)


    Catch ex As SqlCeException
      MessageBox.Show(ex.Message, "SQLCE Exception")
    Catch ex As SqlException
      MessageBox.Show(ex.Message, "SQL Exception")
    Catch ex As Exception
      MessageBox.Show(ex.Message, "Exception")
    Finally
      If sqlceBI IsNot Nothing Then sqlceBI.Dispose()
      If sqlceDB IsNot Nothing Then sqlceDB.Close()
      If sqlceConn IsNot Nothing Then
        sqlceConn.Close()
        sqlceConn.Dispose()
      End If
      If sqlRead IsNot Nothing Then sqlRead.Close()
      If sqlCmd IsNot Nothing Then sqlCmd.Dispose()
      If sqlConn IsNot Nothing Then
        sqlConn.Close()
        sqlConn.Dispose()
      End If

    End Try

  End Sub

End Module
