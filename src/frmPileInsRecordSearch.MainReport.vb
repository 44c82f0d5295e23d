' Builds the typed dataset behind the pile installation record report, one report row per source
' row. GetMainReport copies each source row's fields as text, then adds per-pile lookups: the
' latest pre-drill, clean-out, pipe extension and restrike records, plus rake correction when the
' version is 1. It computes levels and lengths from those strings with ParseDecimal, and
' g_DPSConfiguration.DPSVersionID chooses between two layouts for toe level, comments and section
' details. Each row also gets a signature image written to a new temp file, whose path passes
' through the form field m_strTempSignatureFile into the row.
Imports DigitalPilingSystem.clsGeneralMethods

Imports System.Drawing.Imaging

Imports System.Runtime.InteropServices
Imports System.IO

Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO.Path

Imports Microsoft.TabletPC.InkSecureSignature

Partial Public Class frmPileInsRecordSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a new dsPileInstallationRecord; a Nothing or empty dtSource yields the dataset with
    ''' no rows rather than an error.
    ''' </summary>
    Private Function GetMainReport( _
                    ByVal dtSource As DataTable) As dsPileInstallationRecord
        Dim dsReport As New dsPileInstallationRecord
        Dim drReportItem As dsPileInstallationRecord.PileInstallationRecordRow
        Dim strDepthToTopOfGroundLevel As String
        Dim strArea As String
        Dim strPileNumber As String
        Dim strReStrikeSet As String
        Dim dtExtension As DataTable
        Dim dtReStrike As DataTable
        Dim strPlatformRLHammerPileSpec As String
        Dim strPileCutOffRLHammerPileSpec As String
        Dim strTopOfPlugHammerPileSpec As String
        Dim dblReStrikeLength As Decimal
        Dim strPitchedLength As String
        Dim strDrivenLength As String
        Dim sSectionNo As String
        Dim sSectionNo2 As String
        Dim sSectionNo3 As String
        Dim dtTemp As DataTable
        Dim strOperator As String
        Dim testSig As Bitmap
        Dim sigInGraubdge As Graphics
        Dim signatureObj As InkSecureSignature
        Dim drItem As DataRow
        Dim strComment As String
        Dim dblTemp As Decimal

        ' Each source row produces exactly one report row, added at the end of the With block once
        ' every field has been filled.
        If Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then
            For Each drItem In dtSource.Rows
                With drItem
                    drReportItem = dsReport.PileInstallationRecord.NewPileInstallationRecordRow
                    strPlatformRLHammerPileSpec = ""
                    strPileCutOffRLHammerPileSpec = ""
                    strTopOfPlugHammerPileSpec = ""
                    strPitchedLength = ""
                    ' strReStrikeSet is reset per row because version 1 reuses it as the rake
                    ' correction term, so a pile with no rake record adds zero to its toe level.
                    strReStrikeSet = "0.00"
                    strDepthToTopOfGroundLevel = .Item("DepthToTopOfSoil") & ""
                    strArea = .Item("Area") & ""
                    strPileNumber = .Item("PileNumber") & ""
                    ' Fields are copied as text by appending an empty string, so a DBNull source
                    ' value becomes an empty string instead of raising an error.
                    drReportItem.Item("PipeNumber") = .Item("PipeNumber") & ""
                    drReportItem.Item("PileNumber") = strPileNumber
                    drReportItem.Item("PileDiameter") = .Item("PileDiameter") & ""
                    ' PileSize carries the same diameter value as PileDiameter.
                    drReportItem.Item("PileSize") = .Item("PileDiameter") & ""
                    drReportItem.Item("PileLoad") = .Item("PileLoad") & ""
                    drReportItem.Item("TargetDepth") = .Item("TargetDepth") & ""

                    ' The date is shown as day, abbreviated month name and four-digit year; an
                    ' unparseable or missing created date leaves InstallationDate unset and the
                    ' row is still added.
                    Try
                        drReportItem.Item("InstallationDate") = Date.Parse(.Item("CreatedDate")).ToString("dd-MMM-yyyy")
                    Catch ex As Exception

                    End Try

                    drReportItem.Item("PilingRigNo") = .Item("RigPlantNumber") & ""

                    ' Hammer energy comes from a lookup keyed by both area and pile number, while
                    ' the hammer model and weight that follow are fixed text for every row.
                    drReportItem.Item("HammerEnegery") = GetIpilerMaxHammerEnergy(strArea, strPileNumber).ToString
                    drReportItem.Item("HammerModel") = "HHK5/7S"
                    drReportItem.Item("Weight") = "7000"

                    'Pre Drilling Record
                    dtTemp = clsDBPreDrilling.GetLatestPreDrill(strPileNumber)
                    ' Only the first row returned by the latest-pre-drill query is used; with no
                    ' rows, every pre-drill field reads "N/A".
                    If dtTemp.Rows.Count > 0 Then
                        drReportItem.Item("PreDrill") = "Yes"
                        Try
                            drReportItem.Item("PreDrillDate") = Date.Parse(dtTemp.Rows(0).Item("CreatedDate")).ToString("dd-MMM-yyyy")
                        Catch ex As Exception

                        End Try
                        drReportItem.Item("PreDrillDiameter") = dtTemp.Rows(0).Item("AugerDiameter") & ""
                        drReportItem.Item("PreDrillDepth") = dtTemp.Rows(0).Item("ActualDepth") & ""
                    Else
                        drReportItem.Item("PreDrill") = "No"
                        Try
                            drReportItem.Item("PreDrillDate") = "N/A"
                        Catch ex As Exception

                        End Try
                        drReportItem.Item("PreDrillDiameter") = "N/A"
                        drReportItem.Item("PreDrillDepth") = "N/A"
                    End If

                    ' These strings are kept in locals because the top-of-plug, cut-off, toe and
                    ' restrike calculations below parse them again.
                    strPitchedLength = .Item("PipeLength") & ""
                    drReportItem.Item("PitchedLength") = strPitchedLength

                    strDrivenLength = .Item("DrivenLength") & ""
                    drReportItem.Item("DrivenLength") = strDrivenLength

                    strPlatformRLHammerPileSpec = .Item("PlatformRL") & ""
                    drReportItem.Item("PlatformRL") = strPlatformRLHammerPileSpec

                    strPileCutOffRLHammerPileSpec = .Item("PileCutOffLevel") & ""
                    drReportItem.Item("PileCutOffRL") = strPileCutOffRLHammerPileSpec
                    drReportItem.Item("FinalSet") = .Item("FinalSetPer10Blows") & ""
                    drReportItem.Item("FinalDropHeight") = .Item("HammerDrop") & ""

                    drReportItem.Item("VerticalityX") = .Item("VerticalityX") & ""
                    drReportItem.Item("VerticalityY") = .Item("VerticalityY") & ""

                    drReportItem.Item("PileOffSetX") = .Item("PipeOffSetX") & ""
                    drReportItem.Item("PileOffSetY") = .Item("PipeOffSetY") & ""
                    ' Pile and ground heave are always reported as "N/A".
                    drReportItem.Item("PileHeave") = "N/A"
                    drReportItem.Item("GroundHeave") = "N/A"

                    ' A zero soil depth marks the plug as not measured; otherwise the top of plug
                    ' is the platform level less that depth, e.g. platform 5.0 and depth 3.0 give
                    ' 2.0.
                    Try
                        If Convert.ToDouble(clsGeneralMethods.ParseDecimal(strDepthToTopOfGroundLevel)) = 0 Then
                            drReportItem.Item("TopOfPlug") &= "N/A"
                        Else
                            drReportItem.Item("TopOfPlug") = ParseDecimal(strPlatformRLHammerPileSpec) - _
                                ParseDecimal(.Item("DepthToTopOfSoil") & "")
                        End If
                    Catch ex As Exception

                    End Try

                    'Pile Drilled Out
                    dtExtension = DigitalPilingSystem.clsDBCleanOutBackfill.GetLatestCleanOutRecord(strPileNumber)
                    ' dtExtension first holds the latest clean-out record, whose ActualLength
                    ' becomes the drilled-out length, and is then reused for the pipe extensions
                    ' below.
                    If dtExtension.Rows.Count > 0 Then
                        drReportItem.Item("PileDrilledOut") = dtExtension.Rows(0).Item("ActualLength") & ""
                    Else
                        drReportItem.Item("PileDrilledOut") = "N/A"
                    End If

                    ' The toe level is platform minus driven length, and what remains above
                    ' cut-off is pitched length less (cut-off minus toe). E.g. pitched 30,
                    ' platform 5, driven 28 give toe -23; with cut-off 2 that is 30 - 25 = 5. A
                    ' negative result, such as pitched 20 giving -5, is shown as "N/A".
                    Try
                        dblTemp = ParseDecimal(strPitchedLength) - _
                            (ParseDecimal(strPileCutOffRLHammerPileSpec) - _
                                (ParseDecimal(strPlatformRLHammerPileSpec) - ParseDecimal(strDrivenLength)))
                        If dblTemp < 0 Then
                            drReportItem.Item("LengthCutOffPile") = "N/A"
                        Else
                            drReportItem.Item("LengthCutOffPile") = dblTemp
                        End If
                    Catch ex As Exception

                    End Try

                    ' Any pipe extension row for the pile marks it spliced, and
                    ' SpliceSectionLength is the sum of their Length values, e.g. two 6.0 sections
                    ' give 12.0.
                    dtExtension = DigitalPilingSystem.clsDBPipeExtension.GetRecordByPileNumber(strPileNumber)

                    If dtExtension.Rows.Count > 0 Then
                        'Spliced
                        Dim dblSpliceSectionLength As Decimal = 0
                        Dim strPileSpliced As String = ""

                        drReportItem.Item("PileSpliced") = "Yes"
                        For Each dr As Object In dtExtension.Rows
                            ' A row whose length fails to parse is skipped by this inner Try, so
                            ' the remaining rows are still summed.
                            Try
                                dblSpliceSectionLength += ParseDecimal(dr("Length"))
                                strPileSpliced = strPileSpliced & ", " & dr("PipeNumber")
                            Catch ex As Exception

                            End Try
                        Next

                        drReportItem.Item("SpliceSectionLength") = dblSpliceSectionLength
                    Else
                        drReportItem.Item("PileSpliced") = "No"
                        drReportItem.Item("SpliceSectionLength") = "N/A"
                    End If
                    ' Splice barcode and depth are always "N/A", whether or not the pile is
                    ' spliced.
                    drReportItem.Item("SpliceBarcode") = "N/A"
                    drReportItem.Item("SpliceDepth") = "N/A"

                    drReportItem.Item("TempCompression") = .Item("TempCompression") & ""

                    'Restrike Record
                    dtReStrike = DigitalPilingSystem.clsDBPileReStrike.GetReStrikeRecord(strPileNumber)
                    ' The running total is reset for every pile, so restrike sets never carry over
                    ' between report rows.
                    dblReStrikeLength = 0

                    If dtReStrike.Rows.Count > 0 Then
                        ' The last row of the restrike table supplies the set, drop height and
                        ' date, while every row contributes to the length total.
                        Dim drReStrike = dtReStrike.Rows(dtReStrike.Rows.Count - 1)
                        drReportItem.Item("ReStrike") = "Yes"
                        Try
                            For Each drReStrikeItem As DataRow In dtReStrike.Rows
                                dblReStrikeLength += ParseDecimal(drReStrikeItem("Re-Strike Set"))
                            Next
                            ' Restrike sets are summed and divided by 1000 before being added to
                            ' the driven length, e.g. sets 10 and 15 with driven 28 give 28.025.
                            ' ReStrikeSet shows only the last set, rounded to no decimals.
                            drReportItem.Item("ReStrikeLenDriven") = (dblReStrikeLength / 1000) + _
                                ParseDecimal(strDrivenLength)
                            drReportItem.Item("ReStrikeSet") = (ParseDecimal(drReStrike("Re-Strike Set") & "")).ToString("N0")
                            drReportItem.Item("ReStrikeDropHeight") = drReStrike("HammerDrop") & ""
                            drReportItem.Item("ReStrikeDate") = Date.Parse(drReStrike("OperationDate")).ToString("dd-MMM-yyyy")
                        Catch ex As Exception

                        End Try
                    Else
                        drReportItem.Item("ReStrike") = "No"
                        drReportItem.Item("ReStrikeDate") = "N/A"
                        drReportItem.Item("ReStrikeLenDriven") = "N/A"
                        drReportItem.Item("ReStrikeSet") = "N/A"
                        drReportItem.Item("ReStrikeDropHeight") = "N/A"
                    End If

                    'Comments as per different DPS version
                    Select Case g_DPSConfiguration.DPSVersionID
                        ' Version 1 computes toe level from platform level with rake correction
                        ' and builds the comment from termination and general comments; version 2
                        ' uses cut-off level and fills the section details instead. Any other
                        ' version sets neither toe level nor comments.
                        Case 1

                            Try
                                'Get the rake correction
                                dtTemp = DigitalPilingSystem.clsDBRakeCorrection.GetRecordByPileNumber(strPileNumber)
                                If dtTemp.Rows.Count > 0 Then
                                    ' Only the first rake correction row is read; it replaces the
                                    ' "0.00" default held in strReStrikeSet.
                                    strReStrikeSet = dtTemp.Rows(0).Item("RakeCorrection")
                                End If
                                ' Toe level is platform minus driven length plus rake correction,
                                ' e.g. 5 - 28 + 0.2 = -22.8.
                                drReportItem.Item("PileToeRL") = ParseDecimal(strPlatformRLHammerPileSpec) - _
                                    ParseDecimal(strDrivenLength) + _
                                    ParseDecimal(strReStrikeSet)
                            Catch ex As Exception

                            End Try

                            Dim strTerminationComment As String = .Item("TerminationComment") & ""
                            'Get Comments for Monopile
                            strComment = .Item("Comment") & ""
                            ' Both parts present gives "- termination | comment"; only a comment
                            ' gives "- comment"; otherwise the termination comment alone follows
                            ' the dash, which leaves just "- " when both are empty.
                            If (strComment.Trim.Length > 0 And strTerminationComment.Length > 0) Then
                                drReportItem.Item("Comments") = "- " & strTerminationComment & " | " & strComment.Trim
                            ElseIf strComment.Trim.Length > 0 And strTerminationComment.Length = 0 Then
                                drReportItem.Item("Comments") = "- " & strComment
                            Else
                                drReportItem.Item("Comments") = "- " & strTerminationComment
                            End If

                            ' A zero soil depth adds a second comment line, matching the "N/A" top
                            ' of plug above.
                            If Convert.ToDouble(clsGeneralMethods.ParseDecimal(strDepthToTopOfGroundLevel)) = 0 Then
                                drReportItem.Item("Comments") &= vbCrLf & "- Soil plug depth not measured."
                            End If
                        Case 2

                            drReportItem.Item("PileLayoutDrawing") = .Item("PileLayoutDrawing") & ""

                            Try
                                ' In version 2 the toe level is cut-off level less driven length,
                                ' with no rake correction.
                                drReportItem.Item("PileToeRL") = ParseDecimal(strPileCutOffRLHammerPileSpec) - _
                                    ParseDecimal(strDrivenLength)
                            Catch ex As Exception

                            End Try


                            strComment = .Item("Comment") & ""
                            ' The comment always starts with the pitched length taken from
                            ' PipeLength, and then PitchedLength is overwritten from the source's
                            ' own PitchedLength column on the next lines.
                            drReportItem.Item("Comments") = "Total pitched length = " & strPitchedLength & " m" & vbCrLf & strComment

                            sSectionNo = .Item("SectionNo") & ""
                            drReportItem.Item("SectionNo") = sSectionNo
                            drReportItem.Item("PitchedLength") = .Item("PitchedLength") & ""
                            ' A missing or unparseable cast date leaves this field unset and the
                            ' row is still added.
                            Try
                                drReportItem.Item("SectionCastDate") = Date.Parse(.Item("SectionCastDate")).ToString("dd-MMM-yyyy")
                            Catch ex As Exception

                            End Try

                            ' A blank second section number sets all three section-2 fields to
                            ' "N/A"; a non-blank one needs a parseable SectionCastDate2, because
                            ' this parse is not wrapped in a Try.
                            sSectionNo2 = .Item("SectionNo2") & ""
                            If sSectionNo2.Trim.Length > 0 Then
                                drReportItem.Item("SectionNo2") = sSectionNo2
                                drReportItem.Item("PitchedLength2") = .Item("PitchedLength2") & ""
                                drReportItem.Item("SectionCastDate2") = Date.Parse(.Item("SectionCastDate2")).ToString("dd-MMM-yyyy")
                            Else
                                drReportItem.Item("SectionNo2") = "N/A"
                                drReportItem.Item("PitchedLength2") = "N/A"
                                drReportItem.Item("SectionCastDate2") = "N/A"
                            End If

                            sSectionNo3 = .Item("SectionNo3") & ""
                            ' Section 3 follows the same rule as section 2, including the need for
                            ' a parseable SectionCastDate3 whenever SectionNo3 is set.
                            If sSectionNo3.Trim.Length > 0 Then
                                drReportItem.Item("SectionNo3") = sSectionNo3
                                drReportItem.Item("PitchedLength3") = .Item("PitchedLength3") & ""
                                drReportItem.Item("SectionCastDate3") = Date.Parse(.Item("SectionCastDate3")).ToString("dd-MMM-yyyy")

                            Else
                                drReportItem.Item("SectionNo3") = "N/A"
                                drReportItem.Item("PitchedLength3") = "N/A"
                                drReportItem.Item("SectionCastDate3") = "N/A"
                            End If
                    End Select

                    strOperator = .Item("OperatorName")
                    drReportItem.Item("PilingEngineerName") = strOperator

                    ' One operator name uses a stored PNG from the application's Images\Signature
                    ' folder; every other operator's stored ink signature is drawn into a bitmap
                    ' and saved as a JPEG.
                    Select Case strOperator
                        Case "Peter Novak"
                            ' A new GUID file name in the temp folder gives each report row its
                            ' own signature file, so rows never share or overwrite one another's
                            ' image.
                            Me.m_strTempSignatureFile = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"

                            System.IO.File.Copy(Path.Combine(Path.Combine(AppPath, "Images\Signature"), "Peter Novak.PNG"),
                                Me.m_strTempSignatureFile)
                        Case Else
                            signatureObj = New InkSecureSignature
                            signatureObj.Value = .Item("Signature")

                            ' The signature is drawn at (1, 1) on a 369 by 142 bitmap; the
                            ' Graphics object is disposed before saving and the bitmap right
                            ' after.
                            testSig = New Bitmap(369, 142)
                            sigInGraubdge = Graphics.FromImage(testSig)
                            signatureObj.Print(sigInGraubdge, New Point(1, 1))
                            sigInGraubdge.Dispose()
                            Me.m_strTempSignatureFile = System.IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString & ".jpg"
                            testSig.Save(m_strTempSignatureFile, ImageFormat.Jpeg)
                            testSig.Dispose()
                    End Select
                    ' The row keeps its own signature path, while the form field ends up holding
                    ' only the path from the last row processed.
                    drReportItem.Item("PilingEngineerSignature") = Me.m_strTempSignatureFile

                    ' Inspector name and signature path are the same fixed values for every row.
                    drReportItem.Item("InspectorName") = "Mark Ellis"
                    drReportItem.Item("InspectorSignature") = AppPath & "\Images\Signature\MarkSignature.png"

                    dsReport.PileInstallationRecord.Rows.Add(drReportItem)

                End With
            Next
        End If
        ' Rows appear in the same order as dtSource, since each one is added as its source row is
        ' processed.
        Return dsReport
    End Function
End Class
