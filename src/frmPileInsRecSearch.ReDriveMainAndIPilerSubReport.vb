' Builds the typed datasets behind the pile installation record report and its sub-report.
' GetReDriveMainReport turns each source installation row into one report row. It merges that row
' with the first re-drive row and with per-pile lookups of pre-drilling, rake correction,
' clean-out, pipe extension, welding and re-strike records. It also renders or copies signature
' images to temporary files and stores their paths in the row. GetIPilerSubReport copies four
' depth, blow count and drop height sets per source row into a second dataset. The form fields
' m_strTempSignatureFile and m_strTempSignatureFile2 are overwritten per row, so after a call they
' hold only the last paths written.
Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports System.IO

Partial Public Class frmPileInsRecSearch
    Inherits Form

    ''' <summary>
    ''' Considered Approve on 8/11/2011
    ''' </summary>
    Private Function GetReDriveMainReport(ByVal dtSource As DataTable, ByVal dtRedrive As DataTable) As dsPileInstallationRecord

        ' A fresh dataset is built on every call, so a Nothing or empty dtSource returns a dataset
        ' with an empty PileInstallationRecord table rather than Nothing.
        Dim data As New dsPileInstallationRecord

        If dtSource IsNot Nothing AndAlso dtSource.Rows.Count > 0 Then
            ' Declared outside the loop but reset to "0.00" before each use, so no rake correction
            ' carries over from one source row to the next.
            Dim strRakeCorrection As String

            ' Each source row becomes one report row. Steps outside a Try, such as the database
            ' lookups and the first signature, end the whole method if they throw.
            For Each dataRow As DataRow In dtSource.Rows
                Dim tempDataRow = dataRow

                Dim existedRow As dsPileInstallationRecord.PileInstallationRecordRow
                existedRow = data.PileInstallationRecord.NewPileInstallationRecordRow

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'Get value from existing database table
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Dim pipeToeRL As String = ""
                Dim drivenLength As String = ""
                Dim cutOffRL As String = ""
                Dim pitchedLength As String = ""
                ' Defaults to "0.00" so PileToeRL gets no correction when the pile has no rake
                ' correction record.
                Dim rakeCorrection As String = "0.00"

                ' An empty dtRedrive gives empty values here, which the later Rows.Count checks
                ' show as N/A. Every source row takes its re-drive values from dtRedrive row 0
                ' only.
                Dim topOfPlug As String = If(dtRedrive.Rows.Count > 0, dtRedrive.Rows(0).Item("DepthToTopOfSoil") & "", "")

                Dim pileNumber As String = tempDataRow("PileNumber") & ""
                ' The re-drive row's own pile number is used only for the re-drive rake correction
                ' lookup, which can differ from the source row's pile number.
                Dim pileNo = If(dtRedrive.Rows.Count > 0, dtRedrive.Rows(0).Item("PileNumber") & "", "")

                ' reDriveToeSet records whether ReDriveToeRL was computed, because
                ' LengthCutOffPile is only written when it was.
                Dim reDriveDrivenLength As Decimal = 0I
                Dim reDriveToeRL As Decimal = 0I
                Dim reDriveToeSet As Boolean = False
                ' These totals collect over all extension rows and later feed the cut-off length
                ' calculation.
                Dim totalSpliceLenOfPile As Decimal = 0I
                Dim totalLenTrimmedForWeldPrep As Decimal = 0I

                existedRow("PipeNumber") = tempDataRow("PipeNumber") & ""
                existedRow("PileNumber") = pileNumber
                existedRow("PileDiameter") = tempDataRow("PileDiameter") & ""

                Try
                    ' A missing or unparsable CreatedDate leaves InstallationDate unset. A valid
                    ' one is shown as day, month abbreviation, year and 12-hour time with AM/PM.
                    existedRow("InstallationDate") = DateTime.Parse(tempDataRow("CreatedDate")).ToString("dd-MMM-yyyy hh:mm tt")
                Catch ex As Exception
                End Try

                existedRow("PilingRigNo") = tempDataRow("RigPlantNumber") & ""
                ' These hammer values are fixed for every row and do not come from the source
                ' data.
                existedRow("HammerEnegery") = "103"
                existedRow("HammerModel") = "Junttan HHK7S"
                existedRow("Weight") = "7000"

                ' Only the first row of the latest pre-drill result fills the pre-drill columns.
                ' With no row, all four columns read "No"/"N/A".
                Dim drPreDrill As DataTable = clsDBPreDrilling.GetLatestPreDrill(pileNumber)
                'Calculate Pre Drill Value
                If drPreDrill.Rows.Count > 0 Then
                    existedRow("PreDrill") = "Yes"
                    Try
                        existedRow("PreDrillDate") = DateTime.Parse(drPreDrill.Rows(0).Item("CreatedDate")).ToString("dd-MMM-yyyy")
                    Catch ex As Exception
                        'Do nothing
                    End Try

                    existedRow("PreDrillDiameter") = drPreDrill.Rows(0).Item("AugerDiameter") & ""
                    existedRow("PreDrillDepth") = drPreDrill.Rows(0).Item("ActualDepth") & ""
                Else
                    existedRow("PreDrill") = "No"
                    existedRow("PreDrillDate") = "N/A"
                    existedRow("PreDrillDiameter") = "N/A"
                    existedRow("PreDrillDepth") = "N/A"
                End If

                pitchedLength = tempDataRow("PipeLength") & ""
                existedRow("PitchedLength") = pitchedLength
                drivenLength = tempDataRow("DrivenLength") & ""
                existedRow("DrivenLength") = drivenLength
                ' Despite its name, pipeToeRL holds the platform level from PlatformRL. It is the
                ' base for PileToeRL, TopOfPlug and ReDriveToeRL.
                pipeToeRL = tempDataRow("PlatformRL") & ""
                existedRow("PlatformRL") = pipeToeRL

                Dim dtRakeCorrection As DataTable
                Try
                    dtRakeCorrection = clsDBRakeCorrection.GetRecordByPileNumber(pileNumber)

                    If dtRakeCorrection.Rows.Count > 0 Then
                        ' The stored value is converted to String here and parsed back to Decimal
                        ' in the toe calculation.
                        rakeCorrection = dtRakeCorrection.Rows(0).Item("RakeCorrection")
                    End If

                    ' Toe level is platform level minus driven length plus rake correction, for
                    ' example 4.500 - 28.000 + 0.120 = -23.380. If the lookup or a conversion
                    ' throws, PileToeRL stays unset.
                    existedRow("PileToeRL") = clsGeneralMethods.ParseDecimal(pipeToeRL) - clsGeneralMethods.ParseDecimal(drivenLength) + clsGeneralMethods.ParseDecimal(rakeCorrection)
                Catch ex As Exception

                End Try

                cutOffRL = tempDataRow("PileCutOffLevel") & ""
                existedRow("PileCutOffRL") = cutOffRL

                existedRow("FinalSet") = tempDataRow("FinalSetPer10Blows") & ""
                existedRow("FinalDropHeight") = tempDataRow("HammerDrop") & ""

                existedRow("VerticalityX") = tempDataRow("VerticalityX") & ""
                existedRow("VerticalityY") = tempDataRow("VerticalityY") & ""

                existedRow("PileOffSetX") = tempDataRow("PipeOffSetX") & ""
                existedRow("PileOffSetY") = tempDataRow("PipeOffSetY") & ""

                existedRow("PileHeave") = "N/A"
                existedRow("GroundHeave") = "N/A"

                Try
                    ' A depth to top of soil that parses to zero means no plug was measured. The
                    ' same test later adds the soil plug note to the comments.
                    If Convert.ToDouble(clsGeneralMethods.ParseDecimal(topOfPlug)) = 0 Then
                        existedRow("TopOfPlug") &= "N/A"
                    Else
                        ' Top of plug is the platform level minus the depth to top of soil, for
                        ' example 5.000 - 2.300 = 2.700.
                        existedRow("TopOfPlug") = clsGeneralMethods.ParseDecimal(pipeToeRL) - clsGeneralMethods.ParseDecimal(topOfPlug)
                    End If

                Catch ex As Exception

                End Try

                'Get CleanOut and Backfill info according to pile number
                Dim dtCleanOutBackfill As DataTable = clsDBCleanOutBackfill.GetLatestCleanOutRecord(pileNumber)

                If dtCleanOutBackfill.Rows.Count > 0 Then
                    ' PileDrilledOut takes ActualLength from the first row of the latest clean-out
                    ' record.
                    existedRow("PileDrilledOut") = dtCleanOutBackfill.Rows(0).Item("ActualLength") & ""
                Else
                    existedRow("PileDrilledOut") = "N/A"
                End If

                'Get pile extension info according to pile number
                Dim dtPipeExt As DataTable = clsDBPipeExtension.GetRecordByPileNumber(pileNumber)

                If dtPipeExt.Rows.Count > 0 Then
                    existedRow("PileSpliced") = "Yes"

                    Dim result As String = ""
                    ' Each extension row adds its Length and trimmed length. A row that throws is
                    ' skipped, but any addition made before the throw stays in the totals.
                    For Each tempExtension In dtPipeExt.Rows
                        Try
                            totalSpliceLenOfPile += clsGeneralMethods.ParseDecimal(tempExtension("Length"))     'Accumulate the length from PipeExtension table
                            totalLenTrimmedForWeldPrep += clsGeneralMethods.ParseDecimal(tempExtension("LengthTrimmedForWeldPrep"))
                            result = result & ", " & tempExtension("PipeNumber")
                        Catch ex As Exception
                            'Do nothing
                        End Try
                    Next

                    ' The summed extension length is written, for example two extensions of 6.000
                    ' and 12.000 give 18.000.
                    existedRow("SpliceSectionLength") = totalSpliceLenOfPile

                Else
                    existedRow("PileSpliced") = "No"
                    existedRow("SpliceSectionLength") = "N/A"
                End If

                Dim drWeld As DataTable = clsDBWelding.GetRecordByPileNumber(pileNumber)
                If drWeld.Rows.Count > 0 Then
                    ' An unreadable weld StartDate leaves SpliceDate empty and the row is still
                    ' added.
                    Try
                        ' Only the first welding row's StartDate is shown.
                        existedRow("SpliceDate") = DateTime.Parse(drWeld.Rows(0).Item("StartDate")).ToString("dd-MMM-yyyy hh:mm tt")
                    Catch ex As Exception
                    End Try
                Else
                    existedRow("SpliceDate") = "N/A"
                End If

                Try
                    If dtRedrive.Rows.Count > 0 Then
                        ' A re-drive row with an unparsable CreatedDate leaves ReDriveDate unset
                        ' rather than "N/A".
                        existedRow("ReDriveDate") = DateTime.Parse(dtRedrive.Rows(0).Item("CreatedDate")).ToString("dd-MMM-yyyy hh:mm tt")
                    Else
                        existedRow("ReDriveDate") = "N/A"
                    End If
                Catch ex As Exception

                End Try


                Try
                    If dtRedrive.Rows.Count > 0 Then
                        ' Without a re-drive row, reDriveDrivenLength stays 0 and
                        ' TotalLengthDriven is left unset. The zero still feeds ReStrikeLenDriven.
                        Dim temp = dtRedrive.Rows(0).Item("DrivenLength") & ""
                        reDriveDrivenLength = clsGeneralMethods.ParseDecimal(temp)
                        ' N3 gives three decimals, for example 31.2 becomes "31.200".
                        existedRow("TotalLengthDriven") = reDriveDrivenLength.ToString("N3")
                    End If
                Catch ex As Exception

                End Try

                Try
                    If dtRedrive.Rows.Count > 0 Then
                        existedRow("ReDriveFinalSet") = dtRedrive.Rows(0).Item("FinalSetPer10Blows") & ""
                    Else
                        existedRow("ReDriveFinalSet") = "N/A"
                    End If
                Catch ex As Exception

                End Try


                Try
                    If dtRedrive.Rows.Count > 0 Then
                        existedRow("ReDriveDropHeight") = dtRedrive.Rows(0).Item("HammerDrop") & ""
                    Else
                        existedRow("ReDriveDropHeight") = "N/A"
                    End If
                Catch ex As Exception

                End Try


                Try
                    If dtRedrive.Rows.Count > 0 Then
                        existedRow("ReDriveRigNo") = dtRedrive.Rows(0).Item("RigPlantNumber") & ""
                    Else
                        existedRow("ReDriveRigNo") = "N/A"
                    End If
                Catch ex As Exception

                End Try

                Try
                    If dtRedrive.Rows.Count > 0 Then
                        ' The rake correction is looked up by the re-drive row's pile number,
                        ' falling back to "0.00" when no record is found.
                        Dim dtRakeCorrection1 As DataTable = clsDBRakeCorrection.GetRecordByPileNumber(pileNo)
                        strRakeCorrection = "0.00"

                        If dtRakeCorrection1.Rows.Count > 0 Then
                            strRakeCorrection = CStr(dtRakeCorrection1.Rows(0).Item("RakeCorrection"))
                        End If
                        ' Re-drive toe level uses the source row's platform RL, the re-drive
                        ' driven length and the rake correction found by the re-drive row's pile
                        ' number. For example, 5.000 - 31.200 + 0.150 = -26.050. If this step
                        ' fails, the cut-off length below is left unset.
                        reDriveToeRL = clsGeneralMethods.ParseDecimal(pipeToeRL) - reDriveDrivenLength + clsGeneralMethods.ParseDecimal(strRakeCorrection)
                        ' Unlike PileToeRL, this value is only written inside the re-drive branch,
                        ' so without re-drive data ReDriveToeRL stays unset.
                        existedRow("ReDriveToeRL") = reDriveToeRL
                        reDriveToeSet = True
                    End If
                Catch ex As Exception

                End Try

                Dim dtReStrike As DataTable = clsDBPileReStrike.GetReStrikeRecord(pileNumber)
                Dim totalRestrikeLength As Decimal = 0I

                If dtReStrike.Rows.Count > 0 Then
                    ' All re-strike rows are summed, but set, drop height and date come only from
                    ' the last row in the returned order.
                    Dim lastReStrikeRow As DataRow = dtReStrike.Rows(dtReStrike.Rows.Count - 1)

                    existedRow("ReStrike") = "Yes"

                    ' One Try covers every re-strike field, so a failure at any step leaves that
                    ' field and all later ones unset while ReStrike stays "Yes".
                    Try
                        For Each row As DataRow In dtReStrike.Rows
                            totalRestrikeLength += clsGeneralMethods.ParseDecimal(row("Re-Strike Set"))
                        Next

                        ' Summed sets are divided by 1000 and added to the re-drive length. For
                        ' example, sets 15 and 10 give 25 / 1000 = 0.025, and with 31.200 driven
                        ' the result is 31.225.
                        existedRow("ReStrikeLenDriven") = totalRestrikeLength / 1000 + reDriveDrivenLength

                        ' N0 rounds the last set to a whole number, for example 12.6 shows as
                        ' "13".
                        existedRow("ReStrikeSet") = clsGeneralMethods.ParseDecimal(lastReStrikeRow.Item("Re-Strike Set") & "").ToString("N0")

                        existedRow("ReStrikeDropHeight") = lastReStrikeRow.Item("HammerDrop") & ""
                        existedRow("ReStrikeDate") = DateTime.Parse(lastReStrikeRow.Item("OperationDate")).ToString("dd-MMM-yyyy hh:mm tt")
                    Catch ex As Exception

                    End Try


                Else
                    existedRow("ReStrike") = "No"
                End If

                Try
                    ' Total pipe length is pitched length plus splices minus weld-prep trimming.
                    ' The cut-off length is re-drive toe level plus that length minus cut-off
                    ' level. For example, 24.000 + 12.000 - 0.050 = 35.950, and -26.050 + 35.950 -
                    ' 3.500 = 6.400.
                    Dim calDepthCutOff As Decimal = Decimal.Subtract(Decimal.Add(clsGeneralMethods.ParseDecimal(pitchedLength), totalSpliceLenOfPile), totalLenTrimmedForWeldPrep)
                    If reDriveToeSet Then existedRow("LengthCutOffPile") = Decimal.Subtract(Decimal.Add(reDriveToeRL, calDepthCutOff), clsGeneralMethods.ParseDecimal(cutOffRL))
                Catch ex As Exception

                End Try

                'Get comments from Database
                Dim strCommentForUser As String = ""
                Dim strTerminationCommentForUser As String = ""
                Dim strComments As String = ""
                Dim strReCommentForUser As String = ""
                Dim strReTerminationCommentForUser As String = ""
                Dim strReComments As String = ""

                strTerminationCommentForUser = tempDataRow("TerminationComment") & ""
                strCommentForUser = tempDataRow("Comment") & ""
                ' Comment is trimmed before testing but the termination comment is not. When both
                ' are present the result reads "termination | comment". Otherwise whichever one
                ' exists is used.
                If strCommentForUser.Trim.Length > 0 And strTerminationCommentForUser.Length > 0 Then
                    strComments = strTerminationCommentForUser & " | " & strCommentForUser.Trim
                ElseIf strCommentForUser.Trim.Length > 0 And strTerminationCommentForUser.Length = 0 Then
                    strComments = strCommentForUser
                Else
                    strComments = strTerminationCommentForUser
                End If
                If strComments.Trim.Length > 0 Then
                    ' A non-blank comment gets a "- " bullet prefix to match the re-drive and soil
                    ' plug lines.
                    strComments = "- " & strComments
                End If

                strReComments = ""
                If dtRedrive.Rows.Count > 0 Then
                    Dim dataRow1 As DataRow = dtRedrive.Rows(0)

                    strReCommentForUser = dataRow1.Item("Comment") & ""
                    strReTerminationCommentForUser = dataRow1.Item("TerminationComment") & ""
                    ' The re-drive comments are combined by the same rule as the source comments,
                    ' then get a bullet and a trailing newline.
                    If strReCommentForUser.Trim.Length > 0 And strReTerminationCommentForUser.Length > 0 Then
                        strReComments = strReTerminationCommentForUser & " | " & strReCommentForUser.Trim
                    ElseIf strReCommentForUser.Trim.Length > 0 And strReTerminationCommentForUser.Length = 0 Then
                        strReComments = strReCommentForUser
                    Else
                        strReComments = strReTerminationCommentForUser
                    End If
                    dataRow1 = Nothing
                    If strReComments.Trim.Length > 0 Then
                        strReComments = "- " & strReComments & vbNewLine
                    End If
                End If

                If strComments.Trim.Length > 0 Then
                    ' Comments read as source comments, a newline, then re-drive comments. With no
                    ' source comments, only the re-drive part is used.
                    existedRow("Comments") = strComments & vbNewLine & strReComments
                Else
                    existedRow("Comments") = strReComments
                End If
                If Convert.ToDouble(clsGeneralMethods.ParseDecimal(topOfPlug)) = 0 Then
                    ' The note is appended after any re-drive comment, whose trailing newline
                    ' keeps it on its own line.
                    existedRow("Comments") &= "- Soil plug depth not measured."
                End If


                'Added on 05-Jun-2014
                Dim strPilingEngineerName As String = tempDataRow("OperatorName") & ""
                existedRow("PilingEngineerName") = strPilingEngineerName

                ' One specific operator name uses a stored PNG file copied to a temp path ending
                ' in .jpg. Every other name has the ink signature from the Signature column drawn
                ' onto a 369 by 142 bitmap and saved as JPEG.
                Select Case strPilingEngineerName
                    Case "Sam Porter"
                        m_strTempSignatureFile = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                        File.Copy(Path.Combine(Path.Combine(AppPath, "Images\Signature"), "Sam Porter.PNG"), m_strTempSignatureFile)
                    Case Else
                        Dim m_inkSecureSign As New Microsoft.TabletPC.InkSecureSignature.InkSecureSignature()
                        m_inkSecureSign.Value = tempDataRow("Signature") & ""

                        Dim bitmap As New Bitmap(369, 142)
                        Dim gr As Graphics = Graphics.FromImage(bitmap)
                        m_inkSecureSign.Print(gr, New Point(1, 1))
                        gr.Dispose()

                        m_strTempSignatureFile = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                        bitmap.Save(m_strTempSignatureFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                        bitmap.Dispose()
                End Select

                ' Each row gets its own GUID-named temp file. The field keeps only the latest
                ' path, and the row stores the path rather than the image.
                existedRow("PilingEngineerSignature") = m_strTempSignatureFile

                Try
                    If dtRedrive.Rows.Count > 0 Then
                        ' CStr throws on a DBNull operator name or signature. The Catch then
                        ' leaves the second name or signature unset while the row is still added.
                        Dim strPilingEngineerName2 As String = CStr(dtRedrive.Rows(0).Item("OperatorName"))
                        existedRow("PilingEngineerName2") = dtRedrive.Rows(0).Item("OperatorName")

                        Select Case strPilingEngineerName2
                            Case "Sam Porter"
                                m_strTempSignatureFile2 = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                                File.Copy(Path.Combine(Path.Combine(AppPath, "Images\Signature"), "Sam Porter.PNG"), m_strTempSignatureFile2)
                            Case Else
                                Dim m_inkSecureSign2 As New Microsoft.TabletPC.InkSecureSignature.InkSecureSignature()
                                m_inkSecureSign2.Value = CStr(dtRedrive.Rows(0).Item("Signature"))

                                Dim bitmap2 As New Bitmap(369, 142)
                                Dim gr2 As Graphics = Graphics.FromImage(bitmap2)
                                m_inkSecureSign2.Print(gr2, New Point(1, 1))
                                gr2.Dispose()

                                m_strTempSignatureFile2 = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                                bitmap2.Save(m_strTempSignatureFile2, System.Drawing.Imaging.ImageFormat.Jpeg)
                                bitmap2.Dispose()
                        End Select

                        existedRow("PilingEngineerSignature2") = m_strTempSignatureFile2
                    End If
                Catch ex As Exception

                End Try

                'Get inspector name of Installation record report
                existedRow("InspectorName") = "Chris Walden" 'Always be same for all inspectors

                ' The row is added only after every column has been attempted, so skipped steps
                ' show up as unset columns rather than missing rows.
                data.PileInstallationRecord.AddPileInstallationRecordRow(existedRow)

                tempDataRow = Nothing
            Next
        End If

        Return data
    End Function

    Private Function GetEncoder(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo

        ' Scans the installed image decoders and returns the first whose FormatID equals the
        ' format's Guid. It returns Nothing when none matches.
        Dim codecs As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()

        Dim codec As System.Drawing.Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function

    ''' <summary>
    ''' Copies four depth, blow count and drop height sets from each source row into one dsIPiler
    ''' row. Values are assigned as objects without conversion, and a Nothing or empty source gives
    ''' an empty table.
    ''' </summary>
    Private Function GetIPilerSubReport(ByVal dtSource As DataTable) As dsIPiler

        Dim data As New dsIPiler

        If dtSource IsNot Nothing AndAlso dtSource.Rows.Count > 0 Then
            For Each row As DataRow In dtSource.Rows
                Dim tempRow As DataRow = row

                Dim newRow As dsIPiler.iPilerRow = data.iPiler.NewiPilerRow

                newRow("Depth1") = tempRow.Item("Depth1")

                newRow("BlowCount1") = tempRow.Item("BlowCount1")

                newRow("DropHeight1") = tempRow.Item("DropHeight1")

                newRow("Depth2") = tempRow.Item("Depth2")
                newRow("BlowCount2") = tempRow.Item("BlowCount2")
                newRow("DropHeight2") = tempRow.Item("DropHeight2")

                newRow("Depth3") = tempRow.Item("Depth3")
                newRow("BlowCount3") = tempRow.Item("BlowCount3")
                newRow("DropHeight3") = tempRow.Item("DropHeight3")

                newRow("Depth4") = tempRow.Item("Depth4")
                newRow("BlowCount4") = tempRow.Item("BlowCount4")
                newRow("DropHeight4") = tempRow.Item("DropHeight4")

                ' Each source row adds exactly one sub-report row, in source order.
                data.iPiler.AddiPilerRow(newRow)

                tempRow = Nothing
            Next
        End If

        Return data
    End Function

End Class
