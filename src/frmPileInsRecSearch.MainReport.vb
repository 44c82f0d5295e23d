' Builds the dataset behind the pile installation report by turning each row of the supplied table
' into one report row. Pile fields are copied as text, and the pile number is used to look up
' pre-drill, rake correction, clean-out, pipe extension and re-strike records. Derived levels are
' computed from decimal-parsed text. Most of these calculations sit in Try blocks that swallow
' errors, so a bad value leaves that field unset instead of stopping the report. Each row's
' signature is written to a new temporary image file, and its path is kept both in the form field
' m_strTempSignatureFile and in the row.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource


Partial Public Class frmPileInsRecSearch
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Function"


    ''' <summary>
    ''' Get Main Report Datasource
    ''' </summary>
    ''' <returns>dsPileInstallationRecord</returns>
    Private Function GetMainReport(ByVal dtSource As DataTable) As dsPileInstallationRecord

        Dim objDS As New dsPileInstallationRecord
        ' Set to 1 when the table has any rows and to 0 when it is Nothing or empty, in which case
        ' an empty dataset is returned.
        Dim intMainCount As Integer = If(Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0, 1, 0)

        If intMainCount > 0 Then

            For Each row As DataRow In dtSource.Rows

                Dim drPile As DataRow = row
                Dim drMain As dsPileInstallationRecord.PileInstallationRecordRow = objDS.PileInstallationRecord.NewPileInstallationRecordRow

                Dim strTOSDepth As String = "" '1
                Dim strDrivenLen As String = "" '2
                Dim strTopOfCutOff As String = "" '3
                Dim strPitchedLen As String = "" '4
                ' Kept as the text "0.00" so that a pile with no rake correction record adds zero
                ' to the toe level.
                Dim decRakeCorrection As String = "0.00" '5
                Dim strDepthToTopOfSoilOrTopOfPlug As String = drPile("DepthToTopOfSoil") & "" '6
                Dim strPileNumber As String = drPile("PileNumber") & ""

                drMain("PipeNumber") = drPile("PipeNumber") & ""
                drMain("PileNumber") = strPileNumber
                drMain("PileDiameter") = drPile("PileDiameter") & ""

                Try
                    ' The date is shown as day, abbreviated month, four-digit year and 12-hour
                    ' time. A value that cannot be parsed is ignored and leaves InstallationDate
                    ' unset.
                    drMain("InstallationDate") = Date.Parse(drPile("CreatedDate")).ToString("dd-MMM-yyyy hh:mm tt")
                Catch ex As Exception

                End Try

                drMain("PilingRigNo") = drPile("RigPlantNumber") & ""
                ' Hammer energy, model and weight are fixed values, not read from the pile row.
                drMain("HammerEnegery") = "103"
                drMain("HammerModel") = "Junttan HHK7S"
                drMain("Weight") = "7000"

                'Pre Drill
                Dim dtPreDrill As DataTable = clsDBPreDrilling.GetLatestPreDrill(strPileNumber)
                ' Only the first row of the pre-drill lookup is used. With no rows, all three
                ' pre-drill fields read "N/A".
                If dtPreDrill.Rows.Count > 0 Then
                    drMain("PreDrill") = "Yes"
                    Try
                        drMain("PreDrillDate") = Date.Parse(dtPreDrill.Rows(0)("CreatedDate")).ToString("dd-MMM-yyyy")
                    Catch ex As Exception

                    End Try

                    drMain("PreDrillDiameter") = dtPreDrill.Rows(0)("AugerDiameter") & ""
                    drMain("PreDrillDepth") = dtPreDrill.Rows(0)("ActualDepth") & ""
                Else
                    drMain("PreDrill") = "No"
                    Try
                        drMain("PreDrillDate") = "N/A"
                    Catch ex As Exception

                    End Try

                    drMain("PreDrillDiameter") = "N/A"
                    drMain("PreDrillDepth") = "N/A"
                End If

                strPitchedLen = drPile("PipeLength") & ""
                drMain("PitchedLength") = strPitchedLen

                strDrivenLen = drPile("DrivenLength") & ""
                drMain("DrivenLength") = strDrivenLen

                strTOSDepth = drPile("PlatformRL") & ""
                drMain("PlatformRL") = strTOSDepth

                Try
                    Dim dtRakeCorrection As DataTable = clsDBRakeCorrection.GetRecordByPileNumber(strPileNumber)
                    If dtRakeCorrection.Rows.Count > 0 Then
                        ' Only the first rake correction row is read.
                        decRakeCorrection = dtRakeCorrection.Rows(0)("RakeCorrection")
                    End If
                    ' Toe RL is platform RL minus driven length plus rake correction, for example
                    ' 5.00 - 12.50 + 0.20 = -7.30. Any exception leaves PileToeRL unset.
                    drMain("PileToeRL") = clsGeneralMethods.ParseDecimal(strTOSDepth) - clsGeneralMethods.ParseDecimal(strDrivenLen) + clsGeneralMethods.ParseDecimal(decRakeCorrection)
                Catch ex As Exception
                End Try

                strTopOfCutOff = drPile("PileCutOffLevel") & ""
                drMain("PileCutOffRL") = strTopOfCutOff
                drMain("FinalSet") = drPile("FinalSetPer10Blows") & ""
                drMain("FinalDropHeight") = drPile("HammerDrop") & ""
                drMain("VerticalityX") = drPile("VerticalityX") & ""
                drMain("VerticalityY") = drPile("VerticalityY") & ""
                drMain("PileOffSetX") = drPile("PipeOffSetX") & ""
                drMain("PileOffSetY") = drPile("PipeOffSetY") & ""
                drMain("PileHeave") = "N/A"
                drMain("GroundHeave") = "N/A"

                Try
                    ' A depth to top of soil that parses to zero counts as not measured. Otherwise
                    ' top of plug is platform RL minus that depth, for example 5.00 - 2.00 = 3.00.
                    If Convert.ToDouble(clsGeneralMethods.ParseDecimal(strDepthToTopOfSoilOrTopOfPlug)) = 0 Then
                        drMain("TopOfPlug") &= "N/A"
                    Else
                        drMain("TopOfPlug") = clsGeneralMethods.ParseDecimal(strTOSDepth) - clsGeneralMethods.ParseDecimal(drPile("DepthToTopOfSoil") & "")
                    End If
                Catch ex As Exception

                End Try


                'Pile Drilled Out
                Dim dtCleanOut As DataTable = clsDBCleanOutBackfill.GetLatestCleanOutRecord(strPileNumber)
                ' The actual length from the latest clean-out record is shown as the drilled-out
                ' length, or "N/A" when there is none.
                If dtCleanOut.Rows.Count > 0 Then
                    drMain("PileDrilledOut") = dtCleanOut.Rows(0)("ActualLength") & ""
                Else
                    drMain("PileDrilledOut") = "N/A"
                End If


                ' Cut-off length is pitched length minus (cut-off RL minus platform RL plus driven
                ' length), with no rake correction. For example, pitched 15, cut-off 4, platform 5
                ' and driven 12.5 give a toe of -7.5, so 4 - (-7.5) = 11.5 and 15 - 11.5 = 3.5.
                Try
                    'Length Of Cut off Pile
                    drMain("LengthCutOffPile") = clsGeneralMethods.ParseDecimal(strPitchedLen) - (clsGeneralMethods.ParseDecimal(strTopOfCutOff) - (clsGeneralMethods.ParseDecimal(strTOSDepth) - clsGeneralMethods.ParseDecimal(strDrivenLen)))
                Catch ex As Exception

                End Try

                'PileSpliced
                Dim dtSplice As DataTable = clsDBPipeExtension.GetRecordByPileNumber(strPileNumber)
                If dtSplice.Rows.Count > 0 Then
                    drMain("PileSpliced") = "Yes"

                    ' Starts at zero and sums Length over every extension row. A row whose value
                    ' throws is skipped and the sum carries on.
                    Dim mc_decSpliceSectionLen As Decimal = Nothing
                    Dim mc_strPipeNumber As String = ""

                    For Each r In dtSplice.Rows
                        Try
                            mc_decSpliceSectionLen += clsGeneralMethods.ParseDecimal(r("Length"))
                            mc_strPipeNumber = mc_strPipeNumber & ", " & r("PipeNumber")
                        Catch ex As Exception

                        End Try
                    Next

                    drMain("SpliceSectionLength") = mc_decSpliceSectionLen
                Else
                    drMain("PileSpliced") = "No"
                    drMain("SpliceSectionLength") = "N/A"
                End If

                ' Splice barcode and depth are always "N/A", whether or not the pile was spliced.
                drMain("SpliceBarcode") = "N/A"
                drMain("SpliceDepth") = "N/A"

                'ReStrike
                Dim dtReStrike As DataTable = clsDBPileReStrike.GetReStrikeRecord(strPileNumber)
                Dim decTotalReStrikeSet As Decimal = Nothing
                If dtReStrike.Rows.Count > 0 Then
                    ' The last re-strike row supplies the set, drop height and date shown, while
                    ' the total set is summed over all rows.
                    Dim drReStrike As DataRow = dtReStrike.Rows(dtReStrike.Rows.Count - 1)
                    drMain("ReStrike") = "Yes"

                    ' The summed set is divided by 1000 before being added to driven length. For
                    ' example, sets of 20 and 30 give 50 / 1000 = 0.05, and 0.05 + 12.5 = 12.55.
                    ' If anything here throws, the later re-strike fields stay unset while
                    ' ReStrike remains "Yes".
                    Try

                        For Each dr As DataRow In dtReStrike.Rows
                            decTotalReStrikeSet += clsGeneralMethods.ParseDecimal(dr("Re-Strike Set"))
                        Next

                        'Re-Strike Len Driven
                        drMain("ReStrikeLenDriven") = (decTotalReStrikeSet / 1000) + clsGeneralMethods.ParseDecimal(strDrivenLen)

                        'Re-Strike Set
                        drMain("ReStrikeSet") = (clsGeneralMethods.ParseDecimal(drReStrike("Re-Strike Set") & "")).ToString("N0")
                        drMain("ReStrikeDropHeight") = drReStrike("HammerDrop") & ""
                        drMain("ReStrikeDate") = Date.Parse(drReStrike("OperationDate")).ToString("dd-MMM-yyyy hh:mm tt")
                    Catch ex As Exception
                    End Try
                Else
                    drMain("ReStrike") = "No"
                    drMain("ReStrikeDate") = "N/A"
                    drMain("ReStrikeLenDriven") = "N/A"
                    drMain("ReStrikeSet") = "N/A"
                    drMain("ReStrikeDropHeight") = "N/A"
                End If

                'comment
                Dim strTerminationComment As String = drPile("TerminationComment") & ""
                Dim strComments As String = drPile("Comment") & ""
                ' When both texts are present they are joined with " | ". With only a comment, the
                ' untrimmed comment is used. Otherwise the termination comment is used alone, so
                ' when both are empty the result is just "- ".
                If strComments.Trim.Length > 0 And strTerminationComment.Length > 0 Then
                    drMain("Comments") = "- " & strTerminationComment & " | " & strComments.Trim
                ElseIf strComments.Trim.Length > 0 And strTerminationComment.Length = 0 Then
                    drMain("Comments") = "- " & strComments
                Else
                    drMain("Comments") = "- " & strTerminationComment
                End If

                ' Uses the same zero test as top of plug and adds a note on a new line.
                If Convert.ToDouble(clsGeneralMethods.ParseDecimal(strDepthToTopOfSoilOrTopOfPlug)) = 0 Then
                    drMain("Comments") &= vbNewLine & "- Soil plug depth not measured."
                End If

                'Piling Engineer Name
                Dim strPilingEngName As String = drPile("OperatorName") & ""
                drMain("PilingEngineerName") = strPilingEngName

                'Piling Engineer Signature
                Select Case strPilingEngName
                    ' For one operator name, a stored PNG from Images\Signature under AppPath is
                    ' copied byte for byte to the temp file name. That name ends in .jpg, but the
                    ' file is not converted.
                    Case "Sam Taylor"
                        m_strTempSignatureFile = System.IO.Path.GetTempPath() & "\" & Guid.NewGuid.ToString & ".jpg"
                        File.Copy(System.IO.Path.Combine(System.IO.Path.Combine(AppPath, "Images\Signature"), "Sam Taylor.PNG"), m_strTempSignatureFile)

                    Case Else

                        'Save signature image to temp location
                        Dim sig As New Microsoft.TabletPC.InkSecureSignature.InkSecureSignature()
                        ' For every other operator, the stored ink signature is drawn at (1,1)
                        ' onto a 369x142 bitmap. The graphics object is released before the bitmap
                        ' is saved as JPEG.
                        sig.Value = drPile("Signature")
                        Dim bmp As New Bitmap(369, 142)
                        Dim g As Graphics = Graphics.FromImage(bmp)
                        sig.Print(g, New Point(1, 1))
                        g.Dispose()

                        m_strTempSignatureFile = System.IO.Path.GetTempPath() & "\" & Guid.NewGuid.ToString & ".jpg"
                        bmp.Save(m_strTempSignatureFile, System.Drawing.Imaging.ImageFormat.Jpeg)
                        bmp.Dispose()

                End Select


                ' Each row gets its own GUID-named file, so the form field keeps only the last
                ' row's path, while each row holds its own.
                drMain("PilingEngineerSignature") = m_strTempSignatureFile

                ' The inspector name is a fixed value.
                drMain("InspectorName") = "Pat Morgan"


                ' The row is added only after every field has been set, so a failed lookup call
                ' before this point aborts the whole method.
                objDS.PileInstallationRecord.AddPileInstallationRecordRow(drMain)


                drPile = Nothing
            Next

        End If

        ' Returns the dataset, which is empty when the source table had no rows.
        Return objDS

    End Function


#End Region

End Class
