' Builds the typed pile installation record dataset behind a report: each source row becomes one
' report row, enriched with the first row of the redrive table and with per-pile lookups for
' pre-drilling, rake correction, clean-out, pipe extensions, welding and restrikes. Toe levels,
' top of plug and cut-off length are derived from these values. The comment text depends on the
' configured DPS version. Signatures are written to temporary image files whose paths go into the
' row and into the form fields m_strTempSignatureFile and m_strTempSignatureFile2, which each row
' overwrites. Most derived fields sit in empty Try blocks, so a failing value leaves that column
' unset and the row is still added.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports WcfServiceServer
Partial Public Class frmPileInsRecordSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a new dataset holding one PileInstallationRecord row per dtSource row. Every row
    ''' reads the same dtRedrive first row, so redrive columns, redrive signature and redrive toe RL
    ''' repeat across all rows. A null or empty dtSource returns an empty dataset.
    ''' </summary>
    Private Function GetReDriveMainReport(ByVal dtSource As DataTable, ByVal dtRedrive As DataTable) As dsPileInstallationRecord
        ' Created fresh on each call, so rows never build up across calls.
        Dim dsPileIns As New dsPileInstallationRecord
        If Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then

            For Each row As DataRow In dtSource.Rows
                Dim dbRow As DataRow = row
                Dim recRow As dsPileInstallationRecord.PileInstallationRecordRow = dsPileIns.PileInstallationRecord.NewPileInstallationRecordRow

                Dim PlatformRL As String = ""
                Dim PitchedLength As String = ""
                ' Defaults to "0.00" so toe RL arithmetic still works when no rake correction
                ' record exists for the pile.
                Dim RakeCorrection As String = "0.00"
                Dim PileCutOffRL As String = ""
                ' An empty dtRedrive gives empty values here, which the later Rows.Count checks
                ' show as N/A.
                Dim DepthToTopOfSoil As String = If(dtRedrive.Rows.Count > 0, dtRedrive.Rows(0)("DepthToTopOfSoil") & "", "")
                Dim PileDriven As String = ""
                Dim strArea As String = dbRow("Area") & ""
                Dim PileNumber As String = dbRow("PileNumber") & ""
                ' Kept separately so the redrive toe calculation can look up rake correction by
                ' the redrive row's own pile number.
                Dim ReDrivePileNumber = If(dtRedrive.Rows.Count > 0, dtRedrive.Rows(0)("PileNumber") & "", "")
                ' LengthCutOff holds the redrive toe RL. It stays 0 when there is no redrive row,
                ' and the cut-off pile length later builds on it.
                Dim DrivenLength, LengthCutOff As Decimal
                DrivenLength = 0
                LengthCutOff = 0
                Dim SpliceSectionLength As Decimal = 0
                ' Both totals are summed over all pipe extension rows and then used in the cut-off
                ' pile length.
                Dim LengthTrimmedWeldPrep As Decimal = 0
                recRow("PipeNumber") = dbRow("PipeNumber") & ""
                recRow("PileNumber") = PileNumber
                recRow("PileDiameter") = dbRow("PileDiameter") & ""
                ' PileSize is filled from the diameter column as well.
                recRow("PileSize") = dbRow("PileDiameter") & ""
                recRow("PileLoad") = dbRow("PileLoad") & ""
                recRow("TargetDepth") = dbRow("TargetDepth") & ""
                Try
                    ' Dates are shown as dd-MMM-yyyy; if the created date does not parse,
                    ' InstallationDate is left unset.
                    recRow("InstallationDate") = DateTime.Parse(dbRow("CreatedDate")).ToString("dd-MMM-yyyy")
                Catch ex As Exception

                End Try

                recRow("PilingRigNo") = dbRow("RigPlantNumber") & ""
                ' Hammer energy comes from a lookup by area and pile number; model and weight are
                ' fixed text for every row.
                recRow("HammerEnegery") = GetIpilerMaxHammerEnergy(strArea, PileNumber).ToString
                recRow("HammerModel") = "Junttan HHK7S"
                recRow("Weight") = "7000"
                ' Any returned row counts as a pre-drill, and its first row supplies date, auger
                ' diameter and actual depth; with no rows all four columns read N/A.
                Dim dtAgueur As DataTable = clsDBPreDrilling.GetLatestPreDrill(PileNumber)
                If dtAgueur.Rows.Count > 0 Then
                    recRow("PreDrill") = "Yes"
                    Try
                        recRow("PreDrillDate") = DateTime.Parse(dtAgueur.Rows(0)("CreatedDate")).ToString("dd-MMM-yyyy")
                    Catch ex As Exception

                    End Try

                    recRow("PreDrillDiameter") = dtAgueur.Rows(0)("AugerDiameter") & ""
                    recRow("PreDrillDepth") = dtAgueur.Rows(0)("ActualDepth") & ""
                Else
                    recRow("PreDrill") = "No"
                    recRow("PreDrillDate") = "N/A"
                    recRow("PreDrillDiameter") = "N/A"
                    recRow("PreDrillDepth") = "N/A"
                End If
                PitchedLength = dbRow("PipeLength") & ""
                recRow("PitchedLength") = PitchedLength
                PileDriven = dbRow("DrivenLength") & ""
                recRow("DrivenLength") = PileDriven

                PlatformRL = dbRow("PlatformRL") & ""
                recRow("PlatformRL") = PlatformRL

                Try
                    ' Only the first rake record is used. Example: PlatformRL 5.000, driven
                    ' 30.000, rake 0.150 gives toe RL 5.000 − 30.000 + 0.150 = −24.850. Any
                    ' failure here leaves PileToeRL unset.
                    Dim dtRake As DataTable = clsDBRakeCorrection.GetRecordByPileNumber(PileNumber)
                    If dtRake.Rows.Count > 0 Then
                        RakeCorrection = dtRake.Rows(0)("RakeCorrection")
                    End If
                    recRow("PileToeRL") = clsGeneralMethods.ParseDecimal(PlatformRL) - clsGeneralMethods.ParseDecimal(PileDriven) + clsGeneralMethods.ParseDecimal(RakeCorrection)
                Catch ex As Exception

                End Try

                recRow("TempCompression") = dbRow("TempCompression") & ""

                PileCutOffRL = dbRow("PileCutOffLevel") & ""
                recRow("PileCutOffRL") = PileCutOffRL
                recRow("FinalSet") = dbRow("FinalSetPer10Blows") & ""
                recRow("FinalDropHeight") = dbRow("HammerDrop") & ""
                recRow("VerticalityX") = dbRow("VerticalityX") & ""
                recRow("VerticalityY") = dbRow("VerticalityY") & ""
                recRow("PileOffSetX") = dbRow("PipeOffSetX") & ""
                recRow("PileOffSetY") = dbRow("PipeOffSetY") & ""

                recRow("PileHeave") = "N/A"
                recRow("GroundHeave") = "N/A"

                Try
                    ' A plug depth that parses to zero, including the empty value from a missing
                    ' redrive row, counts as not measured. Otherwise top of plug is platform RL
                    ' minus depth, for example 5.0 − 2.3 = 2.7.
                    If Convert.ToDouble(clsGeneralMethods.ParseDecimal(DepthToTopOfSoil)) = 0 Then
                        recRow("TopOfPlug") &= "N/A"
                    Else
                        recRow("TopOfPlug") = clsGeneralMethods.ParseDecimal(PlatformRL) - clsGeneralMethods.ParseDecimal(DepthToTopOfSoil)
                    End If
                Catch ex As Exception

                End Try

                ' Drilled-out length comes from the first row of the latest clean-out record, or
                ' N/A if there is none.
                Dim dtDrill As DataTable = clsDBCleanOutBackfill.GetLatestCleanOutRecord(PileNumber)
                If dtDrill.Rows.Count > 0 Then
                    recRow("PileDrilledOut") = dtDrill.Rows(0)("ActualLength") & ""
                Else
                    recRow("PileDrilledOut") = "N/A"
                End If

                ' Any extension rows mark the pile as spliced. Their Length values add into the
                ' splice length and their weld-prep trims add up too. A row that fails to parse is
                ' skipped without stopping the others.
                Dim dtPileExt As DataTable = clsDBPipeExtension.GetRecordByPileNumber(PileNumber)
                If dtPileExt.Rows.Count > 0 Then
                    recRow("PileSpliced") = "Yes"
                    Dim strPipeNumbers As String = ""
                    For Each rowComp As Object In dtPileExt.Rows
                        Try
                            SpliceSectionLength += clsGeneralMethods.ParseDecimal(rowComp("Length"))
                            LengthTrimmedWeldPrep += clsGeneralMethods.ParseDecimal(rowComp("LengthTrimmedForWeldPrep"))
                            strPipeNumbers &= ", " & rowComp("PipeNumber")
                        Catch ex As Exception

                        End Try

                    Next
                    recRow("SpliceSectionLength") = SpliceSectionLength
                Else
                    recRow("PileSpliced") = "No"
                    recRow("SpliceSectionLength") = "N/A"
                End If

                ' Only the first welding row's start date is used as the splice date.
                Dim dtWelding As DataTable = clsDBWelding.GetRecordByPileNumber(PileNumber)
                If dtWelding.Rows.Count > 0 Then
                    recRow("SpliceDate") = DateTime.Parse(dtWelding.Rows(0)("StartDate")).ToString("dd-MMM-yyyy")
                Else
                    recRow("SpliceDate") = "N/A"
                End If


                Try
                    ' Each redrive column below is in its own Try, so one bad redrive value does
                    ' not block the rest.
                    If dtRedrive.Rows.Count > 0 Then
                        recRow("ReDriveDate") = DateTime.Parse(dtRedrive.Rows(0)("CreatedDate")).ToString("dd-MMM-yyyy")
                    Else
                        recRow("ReDriveDate") = "N/A"
                    End If
                Catch ex As Exception

                End Try

                Try
                    If dtRedrive.Rows.Count > 0 Then
                        ' The redrive driven length also feeds ReDriveToeRL and the restrike
                        ' length, and stays 0 without a redrive row. N3 formatting shows three
                        ' decimals, so 30.5 appears as "30.500".
                        Dim o As Object = dtRedrive.Rows(0)("DrivenLength") & ""
                        DrivenLength = clsGeneralMethods.ParseDecimal(o)
                        recRow("TotalLengthDriven") = DrivenLength.ToString("N3")
                    End If

                Catch ex As Exception

                End Try
                Try
                    If dtRedrive.Rows.Count > 0 Then
                        recRow("ReDriveFinalSet") = dtRedrive.Rows(0)("FinalSetPer10Blows") & ""
                    Else
                        recRow("ReDriveFinalSet") = "N/A"
                    End If

                Catch ex As Exception

                End Try
                Try
                    If dtRedrive.Rows.Count > 0 Then
                        recRow("ReDriveDropHeight") = dtRedrive.Rows(0)("HammerDrop") & ""
                    Else
                        recRow("ReDriveDropHeight") = "N/A"
                    End If

                Catch ex As Exception

                End Try
                Try
                    If dtRedrive.Rows.Count > 0 Then
                        recRow("ReDriveRigNo") = dtRedrive.Rows(0)("RigPlantNumber") & ""
                    Else
                        recRow("ReDriveRigNo") = "N/A"
                    End If

                Catch ex As Exception

                End Try
                Try
                    If dtRedrive.Rows.Count > 0 Then
                        Dim dtRake As DataTable = clsDBRakeCorrection.GetRecordByPileNumber(ReDrivePileNumber)
                        ' Reset before the lookup so the rake value found for the original pile is
                        ' not reused when the redrive pile has no rake record.
                        RakeCorrection = "0.00"
                        If dtRake.Rows.Count > 0 Then
                            RakeCorrection = dtRake.Rows(0)("RakeCorrection")
                        End If
                        ' Example: PlatformRL 5.000, redrive driven length 30.500, rake 0.150
                        ' gives −25.350.
                        LengthCutOff = clsGeneralMethods.ParseDecimal(PlatformRL) - DrivenLength + clsGeneralMethods.ParseDecimal(RakeCorrection)
                        recRow("ReDriveToeRL") = LengthCutOff
                    End If
                Catch ex As Exception

                End Try

                Dim dtReStrike As DataTable = clsDBPileReStrike.GetReStrikeRecord(PileNumber)
                Dim TotalLengthRestrike As Decimal = 0
                If dtReStrike.Rows.Count > 0 Then
                    ' The last restrike row supplies the date, set and drop height, while the
                    ' length sums the Re-Strike Set column over all rows.
                    Dim reStrikeDR As DataRow = dtReStrike.Rows(dtReStrike.Rows.Count - 1)
                    recRow("ReStrike") = "Yes"
                    Try
                        recRow("ReStrikeDate") = DateTime.Parse(reStrikeDR("OperationDate")).ToString("dd-MMM-yyyy")
                    Catch ex As Exception

                    End Try
                    Try
                        For Each roww As DataRow In dtReStrike.Rows
                            TotalLengthRestrike += clsGeneralMethods.ParseDecimal(roww("Re-Strike Set"))
                        Next
                        ' Example: sets of 12 and 8 sum to 20; 20 / 1000 = 0.02 is added to a
                        ' redrive driven length of 30.5, giving 30.52. Without a redrive row the
                        ' base is 0.
                        recRow("ReStrikeLenDriven") = (TotalLengthRestrike / 1000) + DrivenLength
                        ' N0 drops decimals with rounding, so 12.6 shows as "13".
                        recRow("ReStrikeSet") = clsGeneralMethods.ParseDecimal(reStrikeDR("Re-Strike Set") & "").ToString("N0")
                        recRow("ReStrikeDropHeight") = reStrikeDR("HammerDrop") & ""
                    Catch ex As Exception

                    End Try

                Else
                    recRow("ReStrike") = "No"
                    recRow("ReStrikeDate") = "N/A"
                    recRow("ReStrikeLenDriven") = "N/A"
                    recRow("ReStrikeSet") = "N/A"
                    recRow("ReStrikeDropHeight") = "N/A"
                End If
                Dim deductionLenToCutOff As Decimal
                Dim cutOffPileLen As Decimal
                Try
                    ' Example: redrive toe −25.0, pitched 24.0, splice 6.0, trimmed 0.05 gives a
                    ' deduction of 29.95. With a cut-off RL of 3.0 the result is −25.0 + 29.95 −
                    ' 3.0 = 1.95. A negative result is shown as N/A.
                    deductionLenToCutOff = clsGeneralMethods.ParseDecimal(PitchedLength) + SpliceSectionLength - LengthTrimmedWeldPrep
                    cutOffPileLen = LengthCutOff + deductionLenToCutOff - clsGeneralMethods.ParseDecimal(PileCutOffRL)
                    If cutOffPileLen < 0 Then
                        recRow("LengthCutOffPile") = "N/A"
                    Else
                        recRow("LengthCutOffPile") = cutOffPileLen
                    End If
                Catch ex As Exception

                End Try

                ' Only versions 1 and 2 build comments; any other version leaves Comments unset.
                Select Case g_DPSConfiguration.DPSVersionID
                    Case 1
                        Dim strPileComment As String = ""
                        Dim strReDriveComment As String = ""
                        Dim pileComment As String = dbRow("TerminationComment") & ""
                        Dim pileReason As String = dbRow("Comment") & ""
                        ' Termination comment and reason are joined with " | " when both exist,
                        ' otherwise whichever exists is used. For example "Refusal" and "Hard
                        ' layer" become "- Refusal | Hard layer".
                        If pileReason.Trim.Length > 0 And pileComment.Length > 0 Then
                            strPileComment = pileComment & " | " & pileReason.Trim
                        ElseIf pileReason.Trim.Length > 0 And pileComment.Length = 0 Then
                            strPileComment = pileReason
                        Else
                            strPileComment = pileComment
                        End If
                        If strPileComment.Trim.Length > 0 Then
                            strPileComment = "- " & strPileComment
                        End If
                        ' The redrive comment follows the same joining rule and ends with a
                        ' newline, so the soil plug note appended below starts on its own line.
                        If dtRedrive.Rows.Count > 0 Then

                            Dim ReDrivedr As DataRow = dtRedrive.Rows(0)
                            Dim pileReDriveReason As String = ReDrivedr("Comment") & ""
                            Dim pileReDriveComment As String = ReDrivedr("TerminationComment") & ""
                            If pileReDriveReason.Trim.Length > 0 And pileReDriveComment.Length > 0 Then
                                strReDriveComment = pileReDriveComment & " | " & pileReDriveReason.Trim
                            ElseIf pileReDriveReason.Trim.Length > 0 And pileReDriveComment.Length = 0 Then
                                strReDriveComment = pileReDriveReason
                            Else
                                strReDriveComment = pileReDriveComment
                            End If
                            ReDrivedr = Nothing
                            If strReDriveComment.Trim.Length > 0 Then
                                strReDriveComment = "- " & strReDriveComment & vbNewLine
                            End If
                        End If
                        If strPileComment.Trim.Length > 0 Then
                            ' The pile comment comes first, and the redrive comment, possibly
                            ' empty, goes on the next line.
                            recRow("Comments") = strPileComment & vbNewLine & strReDriveComment
                        Else
                            recRow("Comments") = strReDriveComment
                        End If


                        ' Uses the same zero test as the top-of-plug calculation, so a depth
                        ' parsing to 0 in either case adds the not-measured note.
                        If Convert.ToDouble(clsGeneralMethods.ParseDecimal(DepthToTopOfSoil)) = 0 Then
                            recRow("Comments") &= "- Soil plug depth not measured."
                        End If
                    Case 2

                        Dim strCommnet As String = dbRow("Comment") & ""
                        ' Version 2 shows only the pitched length and the pile's Comment column.
                        recRow("Comments") = "Total pitched length = " & PitchedLength & vbNewLine & strCommnet


                End Select

                Dim PilingEngineerName As String = dbRow("OperatorName")
                recRow("PilingEngineerName") = PilingEngineerName
                ' One specific operator name uses a stored PNG copied to a temp path with a .jpg
                ' extension. Every other operator's ink signature data is drawn at offset (1,1) on
                ' a fixed 369 by 142 bitmap and saved as JPEG. The GUID file name keeps each row's
                ' file separate.
                Select Case PilingEngineerName
                    Case "Sam Carter"
                        m_strTempSignatureFile = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                        IO.File.Copy(Path.Combine(Path.Combine(AppPath, "Images\Signature"), "Sam Carter.PNG"), m_strTempSignatureFile)
                    Case Else
                        Dim signature As New Microsoft.TabletPC.InkSecureSignature.InkSecureSignature
                        signature.Value = dbRow("Signature")

                        Dim bmp As New Bitmap(369, 142)
                        Dim g As Graphics = Graphics.FromImage(bmp)
                        signature.Print(g, New Point(1, 1))
                        ' The Graphics object is released before saving so the bitmap holds the
                        ' finished drawing.
                        g.Dispose()
                        m_strTempSignatureFile = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                        bmp.Save(m_strTempSignatureFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                        bmp.Dispose()

                End Select
                ' The row stores the temp file path, not the image, so the file must still exist
                ' when the report is rendered.
                recRow("PilingEngineerSignature") = m_strTempSignatureFile

                Try
                    ' The redrive engineer's name and signature come from the first redrive row,
                    ' handled the same way as the main signature. If this fails, both redrive
                    ' engineer columns may stay unset.
                    If dtRedrive.Rows.Count > 0 Then
                        Dim ReDrivePilingEngineerName As String = dtRedrive.Rows(0)("OperatorName")
                        recRow("PilingEngineerName2") = dtRedrive.Rows(0)("OperatorName")
                        Select Case ReDrivePilingEngineerName
                            Case "Sam Carter"
                                m_strTempSignatureFile2 = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                                IO.File.Copy(Path.Combine(Path.Combine(AppPath, "Images\Signature"), "Sam Carter.PNG"), m_strTempSignatureFile2)
                            Case Else
                                Dim signature As New Microsoft.TabletPC.InkSecureSignature.InkSecureSignature
                                signature.Value = dtRedrive.Rows(0)("Signature")

                                Dim bmp As New Bitmap(369, 142)
                                Dim g As Graphics = Graphics.FromImage(bmp)
                                signature.Print(g, New Point(1, 1))
                                g.Dispose()
                                m_strTempSignatureFile2 = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                                bmp.Save(m_strTempSignatureFile2, System.Drawing.Imaging.ImageFormat.Jpeg)
                                bmp.Dispose()
                        End Select
                        recRow("PilingEngineerSignature2") = m_strTempSignatureFile2
                    End If
                Catch ex As Exception

                End Try

                ' Inspector name and signature path are the same for every row.
                recRow("InspectorName") = "Chris Walker"
                recRow("InspectorSignature") = AppPath & "\Images\Signature\ChrisSignature.png"

                ' The row is added only after every field is set, so the dataset gets it only if
                ' nothing above throws outside a Try.
                dsPileIns.PileInstallationRecord.AddPileInstallationRecordRow(recRow)
            Next


        End If
        Return dsPileIns
    End Function

    ''' <summary>
    ''' Returns the first codec from GetImageDecoders whose FormatID equals the format's Guid, or
    ''' Nothing when none matches.
    ''' </summary>
    Private Function GetEncoder(ByVal format As ImageFormat) As ImageCodecInfo
        Dim codecs As ImageCodecInfo() = ImageCodecInfo.GetImageDecoders()
        Dim codec As ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function
End Class
