' Reads, deletes and reports on PileCutOff rows through ADO.NET SqlClient. The GetRecord overloads
' and GetRecordLike fill a new clsDsPileCutOff using a connection and transaction the caller
' supplies. One Delete overload, GetPileCutOffInvoiceReport, GetPileCutOffDailyReport and
' GetRemainingPileCutOff instead open their own connection from g_strConnectionString. The
' filtered reads turn each SqlParameter name into a column condition, so parameter names must
' match column names. Failures other than ThreadAbortException are rethrown as
' ApplicationException, carrying the method name and the inner exception; the report methods and
' GetTotalCutOffLength wrap every exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileCutOff

    ''' <summary>
    ''' The command runs on the caller's connection inside stTransaction, so it sees that
    ''' transaction's uncommitted changes. An ID that matches nothing gives an empty PileCutOff
    ''' table rather than an error.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileCutOffID As System.Guid) As clsDsPileCutOff

        Try

            Const _strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"

            Using scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Dim _ds As New clsDsPileCutOff()
                    ' Fill loads the results into the dataset table named PileCutOff, which is the
                    ' name the typed table sets in its constructor.
                    sdaAdapter.Fill(_ds, "PileCutOff")

                    Return _ds

                End Using

            End Using

        Catch Ex As Threading.ThreadAbortException

            ' ThreadAbortException is rethrown unchanged, so it is not wrapped like the other
            ' failures below.
            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Function

    Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCutOff

        Try

            Dim _lstWhere As New List(Of String)

            Dim _strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each _spmParam As SqlParameter In aspParams

                ' A name without '@' throws before any SQL runs; the Catch below then wraps it as
                ' a retrieval error.
                If Not _spmParam.ParameterName.StartsWith("@") Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spmParam.ParameterName)

                End If

                ' Trim strips '@' from both ends, and the resulting name goes into the SQL text
                ' itself, so it must be a real PileCutOff column for the query to run.
                _lstWhere.Add("[" & _spmParam.ParameterName.Trim("@"c) & "] = " & _spmParam.ParameterName)

            Next

            If _lstWhere.Count > 0 Then

                _strSQL = _strSQL & " WHERE " & Join(_lstWhere.ToArray, " AND ")

            End If

            Using scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)

                ' These same parameter objects supply the values named in the conditions built
                ' above.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Dim _ds As New clsDsPileCutOff()
                    sdaAdapter.Fill(_ds, "PileCutOff")

                    Return _ds

                End Using

            End Using

        Catch Ex As Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Function

    Public Shared Overloads Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCutOff

        Try

            Dim _lstWhere As New List(Of String)
            Dim _strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each _spmParam As SqlParameter In aspParams

                If Not _spmParam.ParameterName.StartsWith("@") Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spmParam.ParameterName)

                End If

                If TypeOf _spmParam.Value Is String Then

                    _lstWhere.Add("[" & _spmParam.ParameterName.Trim("@"c) & "] LIKE " & _spmParam.ParameterName)

                Else

                    _lstWhere.Add("[" & _spmParam.ParameterName.Trim("@"c) & "] = " & _spmParam.ParameterName)

                End If

            Next

            If _lstWhere.Count > 0 Then

                _strSQL = _strSQL & " WHERE " & Join(_lstWhere.ToArray, " AND ")

            End If

            Using scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Dim _ds As New clsDsPileCutOff()
                    sdaAdapter.Fill(_ds, "PileCutOff")

                    Return _ds

                End Using

            End Using

        Catch Ex As Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Function

    ''' <summary>
    ''' Opens its own connection, so the delete commits by itself and is not part of any caller
    ''' transaction. Deleting an ID that is not present affects no rows and raises no error.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidPileCutOffID As System.Guid)

        Try

            Const _strSQL As String = "DELETE FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(_strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch Ex As Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.Delete: Error deleting data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the caller's already-open connection with no transaction. If that connection has a
    ''' pending transaction, SqlClient rejects the command, so the overload below is the one to use
    ''' in that case.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidPileCutOffID As System.Guid)

        Try

            Const _strSQL As String = "DELETE FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"

            Using scCommand As New SqlCommand(_strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                scCommand.ExecuteNonQuery()

            End Using

        Catch Ex As Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.Delete: Error deleting data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Enlists the delete in stTransaction, so it is undone if the caller rolls back.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileCutOffID As System.Guid)

        Try

            Const _strSQL As String = "DELETE FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"

            Using scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                scCommand.ExecuteNonQuery()

            End Using

        Catch Ex As Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.Delete: Error deleting data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Sub

    Public Shared Function GetTotalCutOffLength(ByVal strPileNumber As String) As Decimal

        Dim decTotalCutOff As Decimal = 0

        Try

            Dim asp(0) As SqlParameter

            asp(0) = New SqlParameter("@PileNumber", strPileNumber)

            Dim dt As DataTable = GetDataTable(asp)

            If dt.Rows.Count > 0 Then

                For Each _dr As DataRow In dt.Rows

                    ' The column is read as text and parsed by Decimal.Parse under the current
                    ' culture, so text that is not a number in that culture throws and is wrapped
                    ' below.
                    Dim decCutOff As Decimal = Decimal.Parse(CStr(_dr.Item("ActualOffCutLength")))
                    decTotalCutOff = Decimal.Add(decTotalCutOff, decCutOff)

                Next

            End If

        Catch ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.GetTotalCutOffLength: " & ex.Message, ex)

        End Try

        Return decTotalCutOff

    End Function

    ''' <summary>
    ''' Lists cut-offs whose CutOffDate lies in the range, together with the scheduled pile
    ''' diameter. BETWEEN includes both ends, so an endDate at midnight leaves out later times on
    ''' that day. The INNER JOIN drops cut-offs whose pile number has no PileSchedule row and
    ''' repeats a cut-off once for each matching schedule row.
    ''' </summary>
    Friend Shared Function GetPileCutOffInvoiceReport(ByVal startDate As Date, ByVal endDate As Date) As DataTable

        Try

            Const strSQL As String = "SELECT pco.PileNumber, pco.ActualOffCutLength, pco.CutOffDate, ps.[PileDiameter] FROM PileCutOff as pco " & _
                                       " INNER JOIN PileSchedule as ps ON pco.[PileNumber] = ps.[PileNumber] " & _
                                       "WHERE pco.[CutOffDate] BETWEEN @StartDate AND @EndDate"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    With scCommand

                        .Parameters.Add(New SqlParameter("@StartDate", startDate))
                        .Parameters.Add(New SqlParameter("@EndDate", endDate))

                    End With

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        Dim dt As New DataTable("PileCutOff")
                        sdaAdapter.Fill(dt)
                        Return dt

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.GetPileCutOffInvoiceReport: Error retrieving data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Function

    ''' <summary>
    ''' Same rows as the invoice report plus a PileArea column, which is the text before the first
    ''' hyphen. The pile number is reversed, hyphens become dots, PARSENAME(...,1) takes the last
    ''' part and REVERSE turns it back, so 'AB-3' becomes '3-BA', then '3.BA', then 'BA', then 'AB'.
    ''' A number with no hyphen yields the whole number, and PARSENAME gives NULL beyond four parts.
    ''' </summary>
    Friend Shared Function GetPileCutOffDailyReport(ByVal startDate As Date, ByVal endDate As Date) As DataTable

        Try

            Const strSQL As String = "SELECT pco.PileNumber, REVERSE(PARSENAME(REPLACE(REVERSE(pco.[PileNumber]), '-', '.'), 1)) as [PileArea], pco.ActualOffCutLength, pco.CutOffDate, ps.[PileDiameter] FROM PileCutOff as pco " & _
                                       " INNER JOIN PileSchedule as ps ON pco.[PileNumber] = ps.[PileNumber] " & _
                                       "WHERE pco.[CutOffDate] BETWEEN @StartDate AND @EndDate"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    With scCommand

                        .Parameters.Add(New SqlParameter("@StartDate", startDate))
                        .Parameters.Add(New SqlParameter("@EndDate", endDate))

                    End With

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        Dim dt As New DataTable("PileCutOff")
                        sdaAdapter.Fill(dt)
                        Return dt

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.GetPileCutOffInvoiceReport: Error retrieving data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets the scheduled piles matching the given pile number that have not been cut off yet
    ''' </summary>
    Friend Shared Function GetRemainingPileCutOff(ByVal strPileNumber As String, ByVal strPileDiameter As String) As DataTable

        Try

            Dim strSQL As String

            ' The LEFT OUTER JOIN with pco.[PileNumber] IS NULL keeps only schedule rows that have
            ' no cut-off record. strPileNumber is matched with LIKE, so a caller can pass
            ' wildcards such as 'A-%'.
            strSQL = "SELECT ps.PileNumber, REVERSE(PARSENAME(REPLACE(REVERSE(ps.[PileNumber]), '-', '.'), 1)) as [Pile Area], ps.[PileDiameter] as [Diameter] FROM PileSchedule as ps " & _
                                       "LEFT OUTER JOIN PileCutOff as pco ON ps.[PileNumber] = pco.[PileNumber] " & _
                                       "WHERE pco.[PileNumber] is null " & _
                                       " AND ps.[PileNumber] LIKE @PileNumber"

            ' VB treats Nothing = "" as True, so an empty or Nothing diameter leaves out this
            ' condition and every diameter is returned.
            If Not strPileDiameter = "" Then
                strSQL = strSQL & " AND ps.PileDiameter = @PileDiameter"
            End If

            ' Sorts by the area prefix, then by the text after the last hyphen. Both keys are
            ' strings, so 'A-10' sorts before 'A-9'.
            strSQL = strSQL & " ORDER BY REVERSE(PARSENAME(REPLACE(REVERSE(ps.[PileNumber]), '-', '.'), 1)) ASC, PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 1) ASC"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    With scCommand
                        ' @PileDiameter is added whether or not the SQL uses it, and a Nothing
                        ' diameter is sent as DBNull.
                        .Parameters.AddWithValue("@PileDiameter", If(CObj(strPileDiameter), DBNull.Value))
                        .Parameters.AddWithValue("@PileNumber", strPileNumber)
                    End With

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        Dim dt As New DataTable("PileCutOff")
                        sdaAdapter.Fill(dt)
                        Return dt

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch Ex As Exception

            Throw New ApplicationException("clsDBPileCutOff.GetRemainingPileCutOff: Error retrieving data from table ""PileCutOff"": " & Ex.Message(), Ex)

        End Try

    End Function

End Class
