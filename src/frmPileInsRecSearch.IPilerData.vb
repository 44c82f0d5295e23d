' Builds a 20-row grid of blow counts and drop heights for one pile by merging the blow records of
' every iPiler entry stored for that pile number. The first entry's XML is kept as is. Each later
' entry's blows are rewritten so that their blow count and depth continue from the running totals,
' which gives one cumulative XML string. That string is then sampled in 0.25 depth steps through
' GetBlowCount, covering four depth bands in each row.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win
Imports System.Xml
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class frmPileInsRecSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a table whose four Depth/BlowCount/DropHeight column groups cover depths 0–5, 5–10,
    ''' 10–15 and 15–20, with one 0.25 step per row.
    ''' </summary>
    Private Function ExtractIpilerData(ByVal strPileNumber As String) As DataTable

        'Prepare datatable with iPiler columns
        Dim dt As DataTable
        Dim tempTable As New DataTable

        With tempTable
            .Columns.Add("Depth1", GetType(Decimal))
            .Columns.Add("BlowCount1", GetType(String))
            .Columns.Add("DropHeight1", GetType(String))
            .Columns.Add("Depth2", GetType(Decimal))
            .Columns.Add("BlowCount2", GetType(String))
            .Columns.Add("DropHeight2", GetType(String))
            .Columns.Add("Depth3", GetType(Decimal))
            .Columns.Add("BlowCount3", GetType(String))
            .Columns.Add("DropHeight3", GetType(String))
            .Columns.Add("Depth4", GetType(Decimal))
            .Columns.Add("BlowCount4", GetType(String))
            .Columns.Add("DropHeight4", GetType(String))
        End With


        ' Entries are processed in the order the database returns them: the first row is the base,
        ' and every later row is offset from it.
        dt = clsDBiPiler.GetAllIPilersPerPileNo(strPileNumber)
        Dim strXS As String = "" ' xml string
        ' Running blow count and depth, carried from one iPiler entry to the next.
        Dim intTotalBCONT As Integer = 0
        Dim intTotalDEPTH As Decimal = 0
        Dim intIndex As Integer = 0

        For i As Integer = intIndex To dt.Rows.Count - 1 'Loop through the iPiler data blows per pile as returned by database in order 
            Dim dr As DataRow = dt.Rows(i)
            If i = 0 Then
                strXS = CType(dr("BlowXMLData"), String)
                Dim xmlDoc As New System.Xml.XmlDocument
                Dim tokens() As String
                ' Blow XML is a sequence of sibling B elements, so it is wrapped in a Root element
                ' to parse as a single document.
                xmlDoc.InnerXml = "<Root>" & strXS & "</Root>"
                Dim nodelist As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./B")
                If Not nodelist Is Nothing And nodelist.Count > 0 Then
                    ' Only the last blow of the first entry seeds the totals, with field 0 as the
                    ' blow count and field 2 as the depth; a record with fewer than 12 fields
                    ' leaves both at zero.
                    Dim node As XmlNode = nodelist(nodelist.Count - 1)
                    tokens = (node.InnerText).Split(",") 'Get last blow recorded in previouse iPiler IF EXISTS
                    If tokens.Length >= 12 Then
                        intTotalDEPTH = tokens(2)
                        intTotalBCONT = tokens(0)
                    End If
                End If
            Else
                Dim strXS1 As String = CType(dr("BlowXMLData"), String)
                Dim xmlDoc As New System.Xml.XmlDocument
                Dim tokens() As String
                xmlDoc.InnerXml = "<Root>" & strXS1 & "</Root>"
                Dim nodelist1 As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./B")
                If Not nodelist1 Is Nothing Then
                    ' Starting from the current totals means that if no B record has 12 fields,
                    ' the totals stay unchanged after the loop.
                    Dim inttblowscount As Integer = intTotalBCONT
                    Dim intttdepth As Decimal = intTotalDEPTH
                    For Each node As XmlNode In nodelist1
                        Dim strBLow As String = ""
                        Dim strData As String = node.InnerText
                        tokens = strData.Split(",")
                        If tokens.Length >= 12 Then
                            inttblowscount = tokens(0)
                            ' The offsets are the totals at the start of this entry. For example,
                            ' if the base ends at blow 40 and depth 12.5, a blow recorded as 3 at
                            ' depth 0.75 becomes blow 43 at depth 13.25.
                            inttblowscount = inttblowscount + intTotalBCONT
                            intttdepth = tokens(2)
                            intttdepth = intttdepth + intTotalDEPTH

                            ' Rebuilds the comma list with fields 0 and 2 replaced and the other
                            ' fields copied, with no comma after the last field.
                            For j As Integer = 0 To tokens.Length - 1
                                Dim str As String = tokens(j)
                                If j = 0 Then
                                    strBLow = strBLow & inttblowscount.ToString & ","

                                ElseIf j = 2 Then
                                    strBLow = strBLow & intttdepth.ToString & ","
                                ElseIf j = tokens.Length - 1 Then
                                    strBLow = strBLow & str
                                Else
                                    strBLow = strBLow & str & ","
                                End If
                            Next
                            ' Rewritten blows are appended to the first entry's XML so that
                            ' GetBlowCount sees one continuous record.
                            strXS = strXS & "<B>" & strBLow & "</B>"
                        End If
                    Next
                    ' The last rewritten blow becomes the offset for the next entry, so the totals
                    ' accumulate across entries.
                    intTotalDEPTH = intttdepth
                    intTotalBCONT = inttblowscount
                End If
            End If
        Next

        'Add depth and blow counts to new row of table
        'FORMAT 6OS DEPTH 50   6D10 DEPT2 50
        Dim i1 As Decimal = 0.0
        ' i1 advances by 0.25 on each pass and reaches 5.0 on the 20th row; for example, the first
        ' row samples 0.00–0.25, 5.00–5.25, 10.00–10.25 and 15.00–15.25.
        For j As Integer = 0 To 19
            Dim newrow As DataRow = tempTable.NewRow
            Dim strDisDepth As String = ""
            i1 = i1 + 0.25
            ' The "0.0#" format shows 0.25 as 0.25 and 5 as 5.0.
            strDisDepth = i1.ToString("0.0#")
            ' Element 0 fills BlowCount and element 1 fills DropHeight, while a non-empty element
            ' 2 replaces the computed depth label.
            Dim str() As String = GetBlowCount(strXS, i1 - 0.25, i1)
            If str(2) <> "" Then
                strDisDepth = str(2)
            End If
            newrow(0) = strDisDepth
            newrow(1) = str(0)
            newrow(2) = str(1)
            ' The same lookup, shifted by 5, 10 and 15, fills the other three column groups.
            strDisDepth = (i1 + 5.0).ToString("0.0#")
            str = GetBlowCount(strXS, (i1 + 5.0) - (0.25), (i1 + 5.0))
            If str(2) <> "" Then
                strDisDepth = str(2)
            End If
            newrow(3) = strDisDepth
            newrow(4) = str(0)
            newrow(5) = str(1)

            strDisDepth = (i1 + 10.0).ToString("0.0#")
            str = GetBlowCount(strXS, (i1 + 10.0) - (0.25), (i1 + 10.0))
            If str(2) <> "" Then
                strDisDepth = str(2)
            End If
            newrow(6) = strDisDepth
            newrow(7) = str(0)
            newrow(8) = str(1)

            strDisDepth = (i1 + 15.0).ToString("0.0#")
            str = GetBlowCount(strXS, (i1 + 15.0) - (0.25), (i1 + 15.0))
            If str(2) <> "" Then
                strDisDepth = str(2)
            End If
            newrow(9) = strDisDepth
            newrow(10) = str(0)
            newrow(11) = str(1)

            tempTable.Rows.Add(newrow)

        Next
        Return tempTable
    End Function

End Class
