Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Collections.Generic

Module modCsv

    ''' <summary>
    ''' Writes a two-line CSV, overwriting any existing file: keys on the first line and values on
    ''' the second. Both lists are filled in the same pass, so column n of each line belongs to the
    ''' same entry. An empty dictionary gives two empty lines.
    ''' </summary>
    Sub WriteDictionaryToCsv(ByVal dicInput As Dictionary(Of String, String), ByVal strFile As String)

        Dim kvpTemp As KeyValuePair(Of String, String)
        Dim lstKeys As List(Of String)
        Dim lstValues As List(Of String)
        Dim swCsvFile As StreamWriter
        Dim enumDicEnumerator As Dictionary(Of String, String).Enumerator

        ' Create our StreamWriter object
        swCsvFile = New StreamWriter(strFile, False)

        ' Write the header
        lstKeys = New List(Of String)()
        lstValues = New List(Of String)()
        kvpTemp = New KeyValuePair(Of String, String)()

        enumDicEnumerator = dicInput.GetEnumerator()

        While enumDicEnumerator.MoveNext()
            kvpTemp = enumDicEnumerator.Current
            lstKeys.Add(kvpTemp.Key)
            lstValues.Add(kvpTemp.Value)
        End While

        WriteCsvLine(swCsvFile, lstKeys.ToArray)
        WriteCsvLine(swCsvFile, lstValues.ToArray)

        swCsvFile.Flush()
        swCsvFile.Close()
        swCsvFile.Dispose()
        swCsvFile = Nothing
    End Sub

    ''' <summary>
    ''' Joins the escaped entries with commas, with no comma before the first, and writes the result
    ''' as one line.
    ''' </summary>
    Private Sub WriteCsvLine(ByRef swCsvOutput As StreamWriter, ByVal ParamArray astrEntries As String())
        Dim strTempLine As String = ""

        Dim blnFirstColumn As Boolean = True

        For Each strEntry As String In astrEntries
            ' Determine if we need a comma
            strTempLine &= If(blnFirstColumn, "", ",")

            ' Write the entry
            strTempLine &= EscapeCsvEntry(strEntry)

            blnFirstColumn = False
        Next

        ' Write the line to our CSV file
        swCsvOutput.WriteLine(strTempLine)
    End Sub

    ''' <summary>
    ''' Quotes a field only when it contains a quote, comma, CR or LF, and doubles any inner quotes;
    ''' say "hi", there becomes "say ""hi"", there". Nothing becomes an empty field.
    ''' </summary>
    Private Function EscapeCsvEntry(ByVal strData As String) As String
        Dim blnQuoteRequired As Boolean = False
        Dim strCsvData As String = strData

        If strData Is Nothing Then
            strCsvData = ""
        Else

            If strData.Contains("""") Then
                blnQuoteRequired = True
                strCsvData = strCsvData.Replace("""", """""")
            End If

            If strData.Contains(",") OrElse strData.Contains(vbCr) OrElse strData.Contains(vbLf) Then
                blnQuoteRequired = True
            End If


            If blnQuoteRequired Then strCsvData = """" & strCsvData & """"

        End If


        Return strCsvData
    End Function


End Module
