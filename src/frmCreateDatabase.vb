''' <summary>
''' Dialog that creates a new database on a SQL Server and builds the program's tables in it from
''' Database\DPSSchema.sql; DialogResult Yes means the database was created.
''' </summary>
Public Class frmCreateDatabase

    Private Sub frmCreateDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The fields start from the saved connection string, as in frmDatabaseConnection.
            Dim scbSettings As New SqlClient.SqlConnectionStringBuilder(g_AppSettings.ConnectionString)
            txtServerName.Text = scbSettings.DataSource
            txtDatabaseName.Text = scbSettings.InitialCatalog
            txtLogin.Text = scbSettings.UserID
            txtPassword.Text = scbSettings.Password
        Catch ex As Exception
            MessageBox.Show("frmCreateDatabase (frmCreateDatabase_Load) - " & ex.Message)
        End Try

    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click

        If String.IsNullOrEmpty(txtServerName.Text) OrElse String.IsNullOrEmpty(txtDatabaseName.Text) OrElse String.IsNullOrEmpty(txtLogin.Text) Then
            MessageBox.Show("Enter the server, the database name and the login.", "Create Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim scbConnection As New SqlClient.SqlConnectionStringBuilder With {.DataSource = txtServerName.Text, .InitialCatalog = "master", .PersistSecurityInfo = True, .UserID = txtLogin.Text, .Password = txtPassword.Text}

        Me.Cursor = Cursors.WaitCursor
        Try
            ' A database name cannot be a parameter, so it goes into the text as a quoted name.
            Using sqlConnection As New SqlClient.SqlConnection(scbConnection.ConnectionString)
                sqlConnection.Open()
                Using sqlCmd As New SqlClient.SqlCommand("CREATE DATABASE [" & txtDatabaseName.Text.Replace("]", "]]") & "]", sqlConnection)
                    sqlCmd.ExecuteNonQuery()
                End Using
            End Using

            ' The script holds one batch per part between lines that read GO.
            Dim strScript() As String = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DPSSchema.sql"))
            scbConnection.InitialCatalog = txtDatabaseName.Text
            Using sqlConnection As New SqlClient.SqlConnection(scbConnection.ConnectionString)
                sqlConnection.Open()
                Dim sbBatch As New System.Text.StringBuilder
                For Each strLine As String In strScript.Concat({"GO"})
                    If strLine.Trim.ToUpper = "GO" Then
                        If sbBatch.ToString.Trim <> "" Then
                            Using sqlCmd As New SqlClient.SqlCommand(sbBatch.ToString, sqlConnection)
                                sqlCmd.ExecuteNonQuery()
                            End Using
                        End If
                        sbBatch.Length = 0
                    Else
                        sbBatch.AppendLine(strLine)
                    End If
                Next
            End Using

            Me.DialogResult = Windows.Forms.DialogResult.Yes

        Catch ex As Exception
            MessageBox.Show("frmCreateDatabase (btnCreate_Click) - " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
