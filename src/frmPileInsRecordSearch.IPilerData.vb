' Turns stored pile-driving blow logs into fixed-layout tables for report subreports.
' ExtractIpilerData and ExtractRedriveIpilerData fetch every record for a pile through
' clsDBiPiler.GetAllIPilersPerPileNo and join their blow strings into one sequence, offsetting
' each later record by where the previous one ended. They then fill 20 rows of 0.25-depth
' intervals by calling GetBlowCountAndDropHeight once per interval. GetIPilerSubReport and
' GetReDriveIPilerSubReport copy those tables into the typed dsIPiler dataset. Each blow is a <B>
' element holding comma-separated text; only nodes with at least 12 fields are read, using fields
' 0, 2, 4 and 10.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Printing
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmPileInsRecordSearch
    Inherits Form

    Dim m_strPileNumber As String = ""
    Dim m_strTempSignatureFile As String = "", m_strTempSignatureFile2 As String = ""
    Dim m_strExportToFolder As String = "", m_strExportPileName As String = ""
    Dim m_listAreaSummary As Generic.List(Of String) = New Generic.List(Of String)


    ''' <summary>
    ''' Copies each row of a table built by ExtractIpilerData into a new dsIPiler.iPiler row, column
    ''' by column, so the source must carry the twelve Depth/BlowCount/DropHeight columns numbered 1
    ''' to 4.
    ''' </summary>
    Private Function GetIPilerSubReport(ByVal dtSource As DataTable) As dsIPiler

        Dim dsContainer As dsIPiler = New dsIPiler
        Dim nTotCol As Int32 = 1500, drPile As DataRow

        ' A null or empty source table gives back an empty dsIPiler rather than Nothing.
        If (Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0) Then

            For Each drPile In dtSource.Rows
                With drPile
                    Dim drContainer As dsIPiler.iPilerRow

                    drContainer = dsContainer.iPiler.NewiPilerRow()
                    drContainer.Item("Depth1") = .Item("Depth1")
                    drContainer.Item("BlowCount1") = .Item("BlowCount1")
                    drContainer.Item("DropHeight1") = .Item("DropHeight1")
                    drContainer.Item("Depth2") = .Item("Depth2")
                    drContainer.Item("BlowCount2") = .Item("BlowCount2")
                    drContainer.Item("DropHeight2") = .Item("DropHeight2")
                    drContainer.Item("Depth3") = .Item("Depth3")
                    drContainer.Item("BlowCount3") = .Item("BlowCount3")
                    drContainer.Item("DropHeight3") = .Item("DropHeight3")
                    drContainer.Item("Depth4") = .Item("Depth4")
                    drContainer.Item("BlowCount4") = .Item("BlowCount4")
                    drContainer.Item("DropHeight4") = .Item("DropHeight4")

                    dsContainer.iPiler.AddiPilerRow(drContainer)
                End With
            Next
        End If
        Return dsContainer

    End Function
  
    ''' <summary>
    ''' Builds a 20-row table with four side-by-side interval groups covering depths 0 to 20 in 0.25
    ''' steps. It first merges all of the pile's blow records into one running sequence, then asks
    ''' GetBlowCountAndDropHeight for the blow count and average drop of each interval.
    ''' </summary>
    Private Function ExtractIpilerData(ByVal strPileArea As String, ByVal strPileNumber As String) As DataTable
        Dim dtResult As DataTable
        Dim drNew As DataRow
        Dim decDepth As Decimal, strDepth As String
        Dim arrValue() As String
        Dim dtWork As DataTable

        ' Column order matters: later code writes by index, with 0-2, 3-5, 6-8 and 9-11 forming
        ' the four groups.
        dtResult = New DataTable()
        dtResult.Columns.Add("Depth1", GetType(Decimal))
        dtResult.Columns.Add("BlowCount1", GetType(String))
        dtResult.Columns.Add("DropHeight1", GetType(String))
        dtResult.Columns.Add("Depth2", GetType(Decimal))
        dtResult.Columns.Add("BlowCount2", GetType(String))
        dtResult.Columns.Add("DropHeight2", GetType(String))
        dtResult.Columns.Add("Depth3", GetType(Decimal))
        dtResult.Columns.Add("BlowCount3", GetType(String))
        dtResult.Columns.Add("DropHeight3", GetType(String))
        dtResult.Columns.Add("Depth4", GetType(Decimal))
        dtResult.Columns.Add("BlowCount4", GetType(String))
        dtResult.Columns.Add("DropHeight4", GetType(String))

        ' Records are merged in the order this query returns them, so that order decides which
        ' record supplies the base offsets.
        dtWork = clsDBiPiler.GetAllIPilersPerPileNo(strPileArea, strPileNumber)
        Dim strAllBlowXMLData = ""
        Dim iDepth As Decimal = 0, iBlow As Integer = 0
        For ii As Integer = 0 To dtWork.Rows.Count - 1
            Dim drTemp As DataRow = dtWork.Rows(ii)
            ' The first record's blow string is kept unchanged; its last node only supplies the
            ' blow number (field 0) and depth (field 2) that the later records are offset by.
            If ii = 0 Then
                strAllBlowXMLData = CStr(drTemp("BlowXMLData"))
                Dim xmlDoc As New Xml.XmlDocument

                xmlDoc.InnerXml = "<Root>" + strAllBlowXMLData + "</Root>"
                Dim xmlNodes As System.Xml.XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./B")

                ' If the last node has fewer than 12 fields, both offsets stay 0 and the next
                ' record is appended without shifting.
                If Not xmlNodes Is Nothing And xmlNodes.Count > 0 Then
                    Dim xmlNodeWork As System.Xml.XmlNode = xmlNodes(xmlNodes.Count - 1)

                    Dim strValue As String
                    Dim arrValue2() As String

                    strValue = xmlNodeWork.InnerText
                    arrValue2 = strValue.Split(",")
                    If arrValue2.Length >= 12 Then
                        iDepth = CDec(arrValue2(2))
                        iBlow = CInt(arrValue2(0))
                    End If
                End If
            Else
                ' Each later record is renumbered so its blows continue from where the merged
                ' sequence ended, instead of restarting at its own zero.
                Dim strBlowXMLData = CStr(drTemp("BlowXMLData"))
                Dim xmlDoc As New Xml.XmlDocument

                xmlDoc.InnerXml = "<Root>" + strBlowXMLData + "</Root>"
                Dim xmlNodes As System.Xml.XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./B")

                If Not xmlNodes Is Nothing Then
                    ' The temporaries start at the running offsets, so a record with no valid
                    ' nodes leaves the offsets unchanged for the next record.
                    Dim iBlowtemp As Integer = iBlow
                    Dim iDepthTemp As Decimal = iDepth
                    For Each xmlNodeWork As Xml.XmlNode In xmlNodes
                        Dim strBlowXMLDatsingle As String = ""
                        Dim strValue As String
                        Dim arrValue2() As String

                        strValue = xmlNodeWork.InnerText
                        arrValue2 = strValue.Split(",")
                        If arrValue2.Length >= 12 Then
                            Dim strDepthDegree As String
                            ' Example: if the merged data so far ends at blow 40 and depth 3000, a
                            ' node whose fields 0 and 2 are 5 and 200 is rewritten as blow 45 and
                            ' depth 3200.
                            iBlowtemp = CInt(arrValue2(0))
                            iBlowtemp = iBlowtemp + iBlow
                            iDepthTemp = CDec(arrValue2(2))
                            iDepthTemp = iDepthTemp + iDepth
                            ' Rebuilds the node text field by field, swapping in the shifted
                            ' fields 0 and 2 and keeping every other field as is; no comma follows
                            ' the last field.
                            For jj As Integer = 0 To arrValue2.Length - 1
                                strDepthDegree = arrValue2(jj)
                                If jj = 0 Then
                                    strBlowXMLDatsingle = strBlowXMLDatsingle + iBlowtemp.ToString() + ","
                                ElseIf jj = 2 Then
                                    strBlowXMLDatsingle = strBlowXMLDatsingle + iDepthTemp.ToString() + ","
                                ElseIf jj = arrValue2.Length - 1 Then
                                    strBlowXMLDatsingle = strBlowXMLDatsingle + strDepthDegree
                                Else
                                    strBlowXMLDatsingle = strBlowXMLDatsingle + strDepthDegree + ","
                                End If
                            Next
                            ' Nodes with fewer than 12 fields are dropped from the merged string
                            ' entirely, not copied through.
                            strAllBlowXMLData = strAllBlowXMLData + "<B>" + strBlowXMLDatsingle + "</B>"
                        End If
                    Next
                    ' The offsets for the next record become this record's last shifted values,
                    ' because the temporaries are overwritten on each valid node.
                    iDepth = iDepthTemp
                    iBlow = iBlowtemp
                End If
            End If
        Next

        decDepth = 0.0
        ' Row n covers the intervals ending at 0.25*(n+1) plus 0, 5, 10 and 15; row 0 reads
        ' (0,0.25], (5,5.25], (10,10.25] and (15,15.25], and row 19 ends at 5, 10, 15 and 20.
        For nnRow As Int32 = 0 To 19

            drNew = dtResult.NewRow()
            strDepth = ""
            decDepth = decDepth + 0.25
            ' The default label is the interval's upper end, e.g. 0.25 shows as "0.25" and 0.5 as
            ' "0.5".
            strDepth = decDepth.ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth - 0.25, decDepth)
            ' GetBlowCountAndDropHeight returns a depth only when the merged data ends inside this
            ' interval, so just the interval holding the final blow shows the actual final depth.
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(0) = strDepth
            drNew(1) = arrValue(0)
            drNew(2) = arrValue(1)

            strDepth = (decDepth + 5.0).ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth + 5.0 - 0.25, decDepth + 5.0)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(3) = strDepth
            drNew(4) = arrValue(0)
            drNew(5) = arrValue(1)

            strDepth = (decDepth + 10.0).ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth + 10.0 - 0.25, decDepth + 10.0)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(6) = strDepth
            drNew(7) = arrValue(0)
            drNew(8) = arrValue(1)

            strDepth = (decDepth + 15.0).ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth + 15.0 - 0.25, decDepth + 15.0)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(9) = strDepth
            drNew(10) = arrValue(0)
            drNew(11) = arrValue(1)

            dtResult.Rows.Add(drNew)
        Next

        Return dtResult

    End Function
    ''' <summary>
    ''' Same copy as GetIPilerSubReport, but for the six-group layout from ExtractRedriveIpilerData,
    ''' which has eighteen columns numbered 1 to 6.
    ''' </summary>
    Private Function GetReDriveIPilerSubReport(ByVal dtSource As DataTable) As dsIPiler

        Dim dsContainer As dsIPiler = New dsIPiler
        Dim drPile As DataRow

        If (Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0) Then

            For Each drPile In dtSource.Rows
                With drPile
                    Dim drContainer As dsIPiler.iPilerRow

                    drContainer = dsContainer.iPiler.NewiPilerRow()
                    drContainer.Item("Depth1") = .Item("Depth1")
                    drContainer.Item("BlowCount1") = .Item("BlowCount1")
                    drContainer.Item("DropHeight1") = .Item("DropHeight1")
                    drContainer.Item("Depth2") = .Item("Depth2")
                    drContainer.Item("BlowCount2") = .Item("BlowCount2")
                    drContainer.Item("DropHeight2") = .Item("DropHeight2")
                    drContainer.Item("Depth3") = .Item("Depth3")
                    drContainer.Item("BlowCount3") = .Item("BlowCount3")
                    drContainer.Item("DropHeight3") = .Item("DropHeight3")
                    drContainer.Item("Depth4") = .Item("Depth4")
                    drContainer.Item("BlowCount4") = .Item("BlowCount4")
                    drContainer.Item("DropHeight4") = .Item("DropHeight4")
                    drContainer.Item("Depth5") = .Item("Depth5")
                    drContainer.Item("BlowCount5") = .Item("BlowCount5")
                    drContainer.Item("DropHeight5") = .Item("DropHeight5")
                    drContainer.Item("Depth6") = .Item("Depth6")
                    drContainer.Item("BlowCount6") = .Item("BlowCount6")
                    drContainer.Item("DropHeight6") = .Item("DropHeight6")


                    dsContainer.iPiler.AddiPilerRow(drContainer)
                End With
            Next
        End If
        Return dsContainer

    End Function
    ''' <summary>
    ''' Same merge and interval filling as ExtractIpilerData, but with six groups, so the 20 rows
    ''' cover depths 0 to 30 in 0.25 steps.
    ''' </summary>
    Private Function ExtractRedriveIpilerData(ByVal strPileArea As String, ByVal strPileNumber As String) As DataTable
        Dim dtResult As DataTable
        Dim drNew As DataRow
        Dim decDepth As Decimal, strDepth As String
        Dim arrValue() As String
        Dim dtWork As DataTable

        dtResult = New DataTable()
        dtResult.Columns.Add("Depth1", GetType(Decimal))
        dtResult.Columns.Add("BlowCount1", GetType(String))
        dtResult.Columns.Add("DropHeight1", GetType(String))
        dtResult.Columns.Add("Depth2", GetType(Decimal))
        dtResult.Columns.Add("BlowCount2", GetType(String))
        dtResult.Columns.Add("DropHeight2", GetType(String))
        dtResult.Columns.Add("Depth3", GetType(Decimal))
        dtResult.Columns.Add("BlowCount3", GetType(String))
        dtResult.Columns.Add("DropHeight3", GetType(String))
        dtResult.Columns.Add("Depth4", GetType(Decimal))
        dtResult.Columns.Add("BlowCount4", GetType(String))
        dtResult.Columns.Add("DropHeight4", GetType(String))
        dtResult.Columns.Add("Depth5", GetType(Decimal))
        dtResult.Columns.Add("BlowCount5", GetType(String))
        dtResult.Columns.Add("DropHeight5", GetType(String))
        dtResult.Columns.Add("Depth6", GetType(Decimal))
        dtResult.Columns.Add("BlowCount6", GetType(String))
        dtResult.Columns.Add("DropHeight6", GetType(String))
        ' Records are merged exactly as in ExtractIpilerData: the first is kept verbatim, and each
        ' later one is shifted by the previous end blow and depth.
        dtWork = clsDBiPiler.GetAllIPilersPerPileNo(strPileArea, strPileNumber)
        Dim strAllBlowXMLData = ""
        Dim iDepth As Decimal = 0, iBlow As Integer = 0
        For ii As Integer = 0 To dtWork.Rows.Count - 1
            Dim drTemp As DataRow = dtWork.Rows(ii)
            If ii = 0 Then
                strAllBlowXMLData = CStr(drTemp("BlowXMLData"))
                Dim xmlDoc As New Xml.XmlDocument

                xmlDoc.InnerXml = "<Root>" + strAllBlowXMLData + "</Root>"
                Dim xmlNodes As System.Xml.XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./B")

                If Not xmlNodes Is Nothing And xmlNodes.Count > 0 Then
                    Dim xmlNodeWork As System.Xml.XmlNode = xmlNodes(xmlNodes.Count - 1)

                    Dim strValue As String
                    Dim arrValue2() As String

                    strValue = xmlNodeWork.InnerText
                    arrValue2 = strValue.Split(",")
                    If arrValue2.Length >= 12 Then
                        iDepth = CDec(arrValue2(2))
                        iBlow = CInt(arrValue2(0))
                    End If
                End If
            Else
                Dim strBlowXMLData = CStr(drTemp("BlowXMLData"))
                Dim xmlDoc As New Xml.XmlDocument

                xmlDoc.InnerXml = "<Root>" + strBlowXMLData + "</Root>"
                Dim xmlNodes As System.Xml.XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./B")

                If Not xmlNodes Is Nothing Then
                    Dim iBlowtemp As Integer = iBlow
                    Dim iDepthTemp As Decimal = iDepth
                    For Each xmlNodeWork As Xml.XmlNode In xmlNodes
                        Dim strBlowXMLDatsingle As String = ""
                        Dim strValue As String
                        Dim arrValue2() As String

                        strValue = xmlNodeWork.InnerText
                        arrValue2 = strValue.Split(",")
                        If arrValue2.Length >= 12 Then
                            Dim strDepthDegree As String
                            iBlowtemp = CInt(arrValue2(0))
                            iBlowtemp = iBlowtemp + iBlow
                            iDepthTemp = CDec(arrValue2(2))
                            iDepthTemp = iDepthTemp + iDepth
                            For jj As Integer = 0 To arrValue2.Length - 1
                                strDepthDegree = arrValue2(jj)
                                If jj = 0 Then
                                    strBlowXMLDatsingle = strBlowXMLDatsingle + iBlowtemp.ToString() + ","
                                ElseIf jj = 2 Then
                                    strBlowXMLDatsingle = strBlowXMLDatsingle + iDepthTemp.ToString() + ","
                                ElseIf jj = arrValue2.Length - 1 Then
                                    strBlowXMLDatsingle = strBlowXMLDatsingle + strDepthDegree
                                Else
                                    strBlowXMLDatsingle = strBlowXMLDatsingle + strDepthDegree + ","
                                End If
                            Next
                            strAllBlowXMLData = strAllBlowXMLData + "<B>" + strBlowXMLDatsingle + "</B>"
                        End If
                    Next
                    iDepth = iDepthTemp
                    iBlow = iBlowtemp
                End If
            End If
        Next
        decDepth = 0.0
        ' Row n uses the intervals ending at 0.25*(n+1) plus 0, 5, 10, 15, 20 and 25, so the last
        ' row ends at 30.
        For nnRow As Int32 = 0 To 19

            drNew = dtResult.NewRow()
            strDepth = ""
            decDepth = decDepth + 0.25
            strDepth = decDepth.ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth - 0.25, decDepth)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(0) = strDepth
            drNew(1) = arrValue(0)
            drNew(2) = arrValue(1)

            strDepth = (decDepth + 5.0).ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth + 5.0 - 0.25, decDepth + 5.0)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(3) = strDepth
            drNew(4) = arrValue(0)
            drNew(5) = arrValue(1)

            strDepth = (decDepth + 10.0).ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth + 10.0 - 0.25, decDepth + 10.0)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(6) = strDepth
            drNew(7) = arrValue(0)
            drNew(8) = arrValue(1)

            strDepth = (decDepth + 15.0).ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth + 15.0 - 0.25, decDepth + 15.0)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(9) = strDepth
            drNew(10) = arrValue(0)
            drNew(11) = arrValue(1)

            ' The fifth and sixth groups follow the same pattern at offsets 20 and 25 and fill
            ' columns 12-17.
            strDepth = (decDepth + 20.0).ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth + 20.0 - 0.25, decDepth + 20.0)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If

            drNew(12) = strDepth
            drNew(13) = arrValue(0)
            drNew(14) = arrValue(1)

            strDepth = (decDepth + 25.0).ToString("0.0#")
            arrValue = GetBlowCountAndDropHeight(strAllBlowXMLData, decDepth + 25.0 - 0.25, decDepth + 25.0)
            If arrValue(2) <> "" Then
                strDepth = arrValue(2)
            End If
            drNew(15) = strDepth
            drNew(16) = arrValue(0)
            drNew(17) = arrValue(1)

            dtResult.Rows.Add(drNew)
        Next

        Return dtResult

    End Function
    ''' <summary>
    ''' Scans every valid blow node in every record of the pile and returns the largest field-4
    ''' value, capped at 103; if there are no valid nodes the result is 0.
    ''' </summary>
    Private Function GetIpilerMaxHammerEnergy(ByVal strPileArea As String, ByVal strPileNumber As String) As Decimal

        Dim strAllBlowXMLData = "", decMaxHammerEnergy As Decimal = 0.0
        Dim iDepth As Integer = 0, iBlow As Integer = 0, iCount As Integer = 0
        Dim dtWork As DataTable = clsDBiPiler.GetAllIPilersPerPileNo(strPileArea, strPileNumber)
        Dim decHammerEnergy As Decimal
        ' Each record is parsed on its own here, without the blow and depth offsets used by the
        ' extract methods, since only field 4 is compared.
        For Each drTemp As DataRow In dtWork.Rows
            strAllBlowXMLData = CStr(drTemp("BlowXMLData"))
            Dim xmlDoc As New Xml.XmlDocument

            xmlDoc.InnerXml = "<Root>" + strAllBlowXMLData + "</Root>"
            Dim xmlNodes As System.Xml.XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./B")
            For ii As Integer = 0 To xmlNodes.Count - 1

                Dim xmlNodeWork As System.Xml.XmlNode = xmlNodes(ii)
                Dim strValue As String
                Dim arrValue() As String

                strValue = xmlNodeWork.InnerText
                arrValue = strValue.Split(",")
                If arrValue.Length >= 12 Then

                    decHammerEnergy = CDec(arrValue(4))
                    If decMaxHammerEnergy <= decHammerEnergy Then
                        decMaxHammerEnergy = decHammerEnergy
                    End If
                End If

            Next
        Next

        ' Example: a maximum of 110 is returned as 103, while 95 is returned unchanged.
        If decMaxHammerEnergy > 103 Then decMaxHammerEnergy = 103
        Return decMaxHammerEnergy

    End Function
    ''' <summary>
    ''' Looks at the last 20 blow nodes of one pile's record in dtIPiler. It returns a two-element
    ''' array: element 0 is field 10 times 10 from the last successfully read node, and element 1 is
    ''' the integer average of that value over the nodes read.
    ''' </summary>
    Private Function GetIpilerLastHammerDrop(ByVal strPileNumber As String, dtIPiler As DataTable) As String()

        Dim strAllBlowXMLData = "", decHammerDropmm As Decimal = 0.0
        Dim decLastHammerDropFt As Decimal = 0.0, iBlowCount As Integer = 0, iHammerDrop As Integer = 0, iHammerDropAve As Integer = 0

        Dim arrResults(1) As String
        ' Single quotes are doubled so the pile number fits the DataTable filter syntax; the LIKE
        ' with a trailing % matches by prefix, so "P1" also matches "P10", and only the first
        ' matching row is used.
        Dim drWork As DataRow() = dtIPiler.Select("PileNumber LIKE '" + Replace(strPileNumber, "'", "''") + "%'")

        If drWork.Count > 0 Then
            strAllBlowXMLData = CStr(drWork(0)("BlowXMLData"))
            Dim xmlDoc As New Xml.XmlDocument

            xmlDoc.InnerXml = "<Root>" + strAllBlowXMLData + "</Root>"
            Dim xmlNodes As System.Xml.XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./B")
            If Not xmlNodes Is Nothing Then
                Dim nTotalCount = xmlNodes.Count
                Dim nStart As Int32 = 0, nEnd As Int32 = nTotalCount - 1

                ' Example: with 35 nodes the loop runs over indexes 15 to 34; with 12 nodes it
                ' covers all of 0 to 11.
                If nTotalCount >= 20 Then
                    nStart = nTotalCount - 20
                Else
                    nStart = 0
                End If
                For ii As Integer = nStart To nEnd

                    Dim xmlNodeWork As System.Xml.XmlNode = xmlNodes(ii)
                    Dim strValue As String = xmlNodeWork.InnerText
                    Dim arrValue() As String = strValue.Split(",")
                    If arrValue.Length >= 12 Then
                        Try
                            Dim decDepthDec = CDec(arrValue(2))
                            decDepthDec = Math.Round(decDepthDec / 100, 1)
                            ' Field 10 is scaled by 10, so a raw value of 52 becomes 520.
                            decHammerDropmm = CDec(arrValue(10))
                            decHammerDropmm = decHammerDropmm * 10
                            decLastHammerDropFt = decDepthDec
                            ' Adding a Decimal into an Integer sum rounds each value to a whole
                            ' number.
                            iHammerDrop = iHammerDrop + decHammerDropmm
                            iBlowCount = iBlowCount + 1
                        Catch ex As Exception
                            Dim v = strPileNumber
                        End Try
                    End If
                Next
            End If

        End If

        ' Example: drops of 500, 520 and 540 give 1560 / 3 = 520, so the results are "540" and
        ' "520"; with no readable nodes both stay "0".
        If iBlowCount > 0 Then iHammerDropAve = iHammerDrop / iBlowCount
        arrResults(0) = decHammerDropmm.ToString()
        arrResults(1) = iHammerDropAve.ToString()

        Return arrResults

    End Function
    ''' <summary>
    ''' Returns a three-element array for one depth interval: blow count, average drop rounded to
    ''' the nearest 10, and the last depth reached inside the interval. The blow string is reparsed
    ''' on every call, and nodes are walked in their stored order.
    ''' </summary>
    Private Function GetBlowCountAndDropHeight(ByVal strBlowXMLData As String, ByVal decDepthFrom As Decimal, ByVal decDepthTo As Decimal) As String()

        Dim iBlowCounter = 0, decTotalHammerDrop = 0, decDepthDec As Decimal = 0.0, arrReturn(2) As String, bFirstBlow As Boolean
        Dim decHammerEnergy As Decimal, xmlNodes As System.Xml.XmlNodeList, decHammerDrop As Integer

        ' All three elements start empty; if no node reaches the interval, the caller keeps its
        ' own depth label and shows empty count and drop cells.
        arrReturn(0) = ""
        arrReturn(1) = ""
        arrReturn(2) = ""
        decHammerEnergy = 1500.0
        bFirstBlow = False

        Dim xmlDoc As New Xml.XmlDocument

        xmlDoc.InnerXml = "<Root>" + strBlowXMLData + "</Root>"
        xmlNodes = xmlDoc.DocumentElement.SelectNodes("./B")

        ' Interval bounds are scaled up by 100 while node depths are scaled down by 100, so for
        ' interval 0.25 to 0.5 a node with raw depth 3000 compares as 30 against the bounds 25 and
        ' 50 and is counted.
        decDepthFrom = decDepthFrom * 100
        decDepthTo = decDepthTo * 100

        If Not xmlNodes Is Nothing Then

            For Each xmlNodeWork As Xml.XmlNode In xmlNodes
                Dim strValue As String = xmlNodeWork.InnerText
                Dim arrValue() As String = strValue.Split(",")
                If arrValue.Length >= 12 Then

                    Dim decCurDepth As Decimal
                    decHammerDrop = 0
                    decCurDepth = CDec(arrValue(2))
                    decCurDepth = decCurDepth / 100
                    ' A blow whose depth lies in the half-open interval (from, to] is counted, and
                    ' its field 10 times 10 is added to the drop total.
                    If decCurDepth > decDepthFrom And decCurDepth <= decDepthTo Then
                        decHammerDrop = arrValue(10)
                        decHammerDrop = decHammerDrop * 10
                        decTotalHammerDrop = decTotalHammerDrop + decHammerDrop
                        iBlowCounter = iBlowCounter + 1
                        bFirstBlow = True
                    ElseIf decCurDepth <= decDepthFrom And bFirstBlow = True Then
                        decHammerDrop = arrValue(10)
                        decHammerDrop = decHammerDrop * 10
                        decTotalHammerDrop = decTotalHammerDrop + decHammerDrop
                        iBlowCounter = iBlowCounter + 1
                    ElseIf decCurDepth > decDepthTo Then
                        If iBlowCounter = 0 Then
                            arrReturn(0) = 0
                            arrReturn(1) = 0
                        Else
                            arrReturn(0) = iBlowCounter
                            ' Example: drops of 120 and 140 give 260 / 2 / 10 = 13, which becomes
                            ' 130; Math.Round uses banker's rounding, so an exact half such as
                            ' 12.5 becomes 12, giving 120.
                            arrReturn(1) = (Math.Round(decTotalHammerDrop / iBlowCounter / 10, 0) * 10).ToString()
                        End If
                        Return arrReturn
                    End If

                    ' This tracks the depth of the last blow above the lower bound, which becomes
                    ' the interval's depth label.
                    If decCurDepth > decDepthFrom Then
                        decDepthDec = decCurDepth
                    End If
                End If

            Next

            ' Reaching the end of the nodes with blows counted means the data stops inside this
            ' interval, so the depth element is filled only in that case.
            If iBlowCounter <> 0 Then

                arrReturn(0) = iBlowCounter.ToString()
                arrReturn(1) = (Math.Round(decTotalHammerDrop / iBlowCounter / 10, 0) * 10).ToString()

                ' Example: a last scaled depth of 30 is returned as "0.30"; the N2 format follows
                ' the current culture.
                arrReturn(2) = (decDepthDec / 100).ToString("N2")

            End If
        End If

        Return arrReturn
    End Function

    ''' <summary>
    ''' Builds the designer controls first, then keeps the form passed in as m_frmParent.
    ''' </summary>
    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        m_frmParent = frm
    End Sub

End Class
