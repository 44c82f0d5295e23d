' Imports tar archives found under a root folder into the database, using a background worker that
' starts when the form loads. For each .tar file below the root, the worker unpacks it into a new
' temporary folder. It then reads every XML file in that folder and turns each Job/Machine/Pile
' element into a record, either updating a matching active record or inserting a new one. While
' the worker reads an XML file, that file's name is kept in a field that the progress handler
' shows in the status label. The form closes itself when the worker finishes, whether the run
' completed or was cancelled.
Imports System.Xml

Public Class frmIPilerImportStatus
    ''' <summary>
    ''' Folder searched recursively for .tar archives. The constructor sets it once and the worker
    ''' only reads it.
    ''' </summary>
    Private m_strRootDir As String = ""
    ''' <summary>
    ''' ImportXMLFile writes this on the worker thread before each XML file, and the progress
    ''' handler reads it on the UI thread. The label therefore shows whatever name was last set when
    ''' the progress event is handled.
    ''' </summary>
    Private m_strFileName As String = ""

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal strRootDir As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strRootDir = strRootDir

    End Sub

    ''' <summary>
    ''' Insert data into database
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InsertToDatabase()
    End Sub

    ''' <summary>
    ''' The worker starts only when it is idle, so a repeated Load cannot start a second run.
    ''' </summary>
    Private Sub frmiPilerImportStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not bgWorkerImportData.IsBusy = True Then
            ' Start the asynchronous operation.
            bgWorkerImportData.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' This only requests cancellation. The worker stops at its next CancellationPending check,
    ''' which happens between archives, XML files or piles, not during a database call.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bgWorkerImportData.CancelAsync()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and handles archives one at a time, in the order GetFiles returns
    ''' them. If the root folder does not exist, nothing is imported and the worker simply
    ''' completes.
    ''' </summary>
    Private Sub bgWorkerImportData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerImportData.DoWork
        If IO.Directory.Exists(m_strRootDir) = True Then

            Dim arrFiles() As String = IO.Directory.GetFiles(m_strRootDir, "*.tar", IO.SearchOption.AllDirectories)
            ' UnZipFiles returns an empty string when unpacking fails, and ImportXMLFile skips a
            ' folder that does not exist, so a bad archive is passed over. Passing True makes
            ' ImportXMLFile delete the extracted folder afterwards.
            For Each strFilePath As String In arrFiles
                ' Checked once per archive. Setting e.Cancel marks the run as cancelled when
                ' RunWorkerCompleted is raised.
                If bgWorkerImportData.CancellationPending Then
                    e.Cancel = True
                    Exit For
                End If
                'Internal unzipping

                Dim strFolder As String = UnZipFiles(strFilePath)

                'Import xml files

                ImportXMLFile(strFolder, True)

            Next

        End If


    End Sub

    ''' <summary>
    ''' Progress is reported once per pile that is stored without error, and the percentage is
    ''' computed from the XML file's index. With 4 XML files, piles of the third file (index 2)
    ''' report 2 * 25 = 50, and piles of the first file always report 0.
    ''' </summary>
    Private Sub bgWorkerImportData_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorkerImportData.ProgressChanged
        lblStatus.Text = "Importing file: " & m_strFileName
        progressBar.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Closes the form on every outcome: normal, cancelled or failed.
    ''' </summary>
    Private Sub bgWorkerImportData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerImportData.RunWorkerCompleted
        Me.Close()
    End Sub

    ''' <summary>
    ''' Parses the text as a Decimal and formats it with the given format string, so "12.346" with
    ''' "0.00" gives "12.35". Text that does not parse is returned unchanged instead of raising an
    ''' error.
    ''' </summary>
    Private Function FormatDecimal(ByVal strValue As String, ByVal strFormat As String) As String
        Dim strReturn As String = strValue
        Try
            strReturn = Decimal.Parse(strValue).ToString(strFormat)
        Catch ex As Exception

        End Try

        Return strReturn
    End Function

    ''' <summary>
    ''' Unpacks one tar archive into a new folder under the system temp path, named with a fresh
    ''' GUID so that separate archives never share a folder. Returns that folder path, or an empty
    ''' string when the file is missing, the component cannot be unlocked, or Untar reports an
    ''' error. In the last two cases the error text is shown in a message box.
    ''' </summary>
    Private Function UnZipFiles(ByVal strFilePath As String) As String
        Dim strFolderPath As String = ""

        If IO.File.Exists(strFilePath) = True Then
            Dim tar As New Chilkat.Tar()

            ' Unlocking must succeed before any extraction. On failure the method returns before a
            ' folder path is chosen.
            Dim success As Boolean = tar.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            If (success <> True) Then
                System.Windows.Forms.MessageBox.Show(tar.LastErrorText)
                Return ""
            End If

            'Untar to a directory
            strFolderPath = IO.Path.GetTempPath & "\" & Guid.NewGuid.ToString()
            tar.UntarFromDir = strFolderPath
            ' Absolute paths inside the archive are made relative, so extracted entries land under
            ' UntarFromDir.
            tar.NoAbsolutePaths = True

            Dim numFilesUnzipped As Long = tar.Untar(strFilePath)

            'If the call is successful, numFilesUnzipped will be >= 0.
            If (numFilesUnzipped < 0) Then
                System.Windows.Forms.MessageBox.Show(tar.LastErrorText)
                ' Clearing the path makes the caller's import skip this archive.
                strFolderPath = ""
            End If
        End If

        Return strFolderPath
    End Function

    ''' <summary>
    ''' Reads every XML file under the folder, recursively, and writes one database record per Pile
    ''' element. Job-level values are read once per file and shared by all of that file's piles. An
    ''' error while loading a file is swallowed and the next file is tried. An error inside one pile
    ''' is shown, and the remaining piles continue.
    ''' </summary>
    Private Sub ImportXMLFile(ByVal strFolderPath As String, ByVal blnDeleteFolder As Boolean)
        If IO.Directory.Exists(strFolderPath) = True Then
            Dim arrFiles() As String = IO.Directory.GetFiles(strFolderPath, "*.xml", IO.SearchOption.AllDirectories)
            For i As Integer = 0 To arrFiles.Count - 1
                ' Cancelling here ends the file loop but still falls through to the folder
                ' deletion below.
                If bgWorkerImportData.CancellationPending Then Exit For
                Dim strFilePath As String = arrFiles(i)
                ' Set before loading, so the progress label names the file whose piles are being
                ' reported.
                m_strFileName = IO.Path.GetFileName(strFilePath)
                Try
                    If IO.File.Exists(strFilePath) = True Then
                        Dim strJob_Nro As String = ""
                        Dim strJob_Name As String = ""
                        Dim strJob_Postion As String = ""
                        Dim strHammer_Type As String = ""
                        Dim strHammer_Weight As String = ""
                        Dim strPile_Code As String = ""
                        Dim lStartTime As Long = 0
                        Dim lPilingTime As Long = 0
                        Dim strPile_Len As String = ""
                        Dim strPile_Size As String = ""
                        Dim strPile_Manufacturer As String = ""
                        Dim strB As String = ""
                        Dim strComment As String = ""
                        Dim strBlowNum As String = ""
                        Dim strPileLevel As String = ""
                        Dim strLocCoords_X As String = ""
                        Dim strLocCoords_Y As String = ""

                        Dim xmlDoc As New XmlDocument
                        ' With no resolver, Load does not fetch external DTDs or entities that the
                        ' file references.
                        xmlDoc.XmlResolver = Nothing

                        xmlDoc.Load(strFilePath)
                        If Not xmlDoc Is Nothing Then
                            Dim identityNode As XmlNode
                            Dim identityNode1 As XmlNode
                            Dim identityNode2 As XmlNode
                            Dim identityNode3 As XmlNode

                            ' Paths are relative to the root element, so the expected layout is
                            ' root/Job/.... An absent element leaves its value empty.
                            identityNode1 = xmlDoc.DocumentElement.SelectSingleNode("./Job/Job_Nro")
                            If Not identityNode1 Is Nothing Then
                                strJob_Nro = identityNode1.InnerText
                            End If

                            identityNode = xmlDoc.DocumentElement.SelectSingleNode("./Job/Job_Name")
                            If Not identityNode Is Nothing Then
                                strJob_Name = identityNode.InnerText
                            End If

                            identityNode2 = xmlDoc.DocumentElement.SelectSingleNode("./Job/Job_Position")
                            If Not identityNode2 Is Nothing Then
                                strJob_Postion = identityNode2.InnerText
                            End If

                            identityNode3 = xmlDoc.DocumentElement.SelectSingleNode("./Job/Machine/Name")
                            If Not identityNode3 Is Nothing Then
                                strHammer_Type = identityNode3.InnerText
                            End If

                            identityNode3 = xmlDoc.DocumentElement.SelectSingleNode("./Job/Machine/Hammer_Weight")
                            If Not identityNode3 Is Nothing Then
                                strHammer_Weight = identityNode3.InnerText
                            End If


                            ' Each Pile under Job/Machine becomes one record. Cancellation can end
                            ' this loop early, leaving the later piles of this file unimported.
                            Dim identityNodeList As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("./Job/Machine/Pile")
                            For Each identityNodex As XmlNode In identityNodeList
                                If bgWorkerImportData.CancellationPending Then Exit For
                                Try

                                    identityNode3 = identityNodex.SelectSingleNode("./Code")
                                    If Not identityNode3 Is Nothing Then
                                        strPile_Code = identityNode3.InnerText
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./StartTime")
                                    If Not identityNode3 Is Nothing Then
                                        ' The text is converted to Long implicitly. A non-numeric
                                        ' value throws, and this pile is skipped and the error is
                                        ' shown.
                                        lStartTime = identityNode3.InnerText
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./PilingTime")
                                    If Not identityNode3 Is Nothing Then
                                        ' PilingTime is converted the same way as StartTime, so a
                                        ' non-numeric value here also skips the pile.
                                        lPilingTime = identityNode3.InnerText
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./Len")
                                    If Not identityNode3 Is Nothing Then
                                        Try
                                            ' Len is divided by 100, so "1250" becomes "12.5". If it
                                            ' does not parse, the length is left empty.
                                            strPile_Len = Decimal.Parse(identityNode3.InnerText) / New Decimal(100)
                                        Catch ex As Exception
                                            strPile_Len = ""
                                        End Try
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./Size")
                                    If Not identityNode3 Is Nothing Then
                                        Try
                                            ' Size is divided by 10, so "3000" becomes "300". If it
                                            ' does not parse, the size is left empty.
                                            strPile_Size = Decimal.Parse(identityNode3.InnerText) / New Decimal(10)
                                        Catch ex As Exception
                                            strPile_Size = ""
                                        End Try
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./Manufacturer")
                                    If Not identityNode3 Is Nothing Then
                                        strPile_Manufacturer = identityNode3.InnerText
                                    End If

                                    strB = ""
                                    ' All B children are wrapped and joined in document order, so
                                    ' values 3 and 5 give "<B>3</B><B>5</B>". The string is reset
                                    ' for each pile, so B values never mix between piles.
                                    Dim identityNodeBList As XmlNodeList = identityNodex.SelectNodes("./B")
                                    If Not identityNodeBList Is Nothing Then
                                        For Each identityNodeB As XmlNode In identityNodeBList
                                            strB &= "<B>" & identityNodeB.InnerText & "</B>"
                                        Next
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./Comment/Text")
                                    If Not identityNode3 Is Nothing Then
                                        strComment = identityNode3.InnerText
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./Comment/BlowNro")
                                    If Not identityNode3 Is Nothing Then
                                        strBlowNum = identityNode3.InnerText
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./PileLevel")
                                    If Not identityNode3 Is Nothing Then
                                        strPileLevel = identityNode3.InnerText
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./LocCoords_X")
                                    If Not identityNode3 Is Nothing Then
                                        strLocCoords_X = identityNode3.InnerText
                                    End If

                                    identityNode3 = identityNodex.SelectSingleNode("./LocCoords_Y")
                                    If Not identityNode3 Is Nothing Then
                                        strLocCoords_Y = identityNode3.InnerText
                                    End If


                                    'Convert long to date
                                    Dim dtStartTime As Date = DateAdd("s", lStartTime, "01/01/1970")
                                    ' Both times are read as seconds after the base date, so 90
                                    ' becomes a minute and a half past midnight of that day. No
                                    ' time zone shift is applied.
                                    Dim dtPilingTime As Date = DateAdd("s", lPilingTime, "01/01/1970")


                                    'Insert into database
                                    Dim arrSQLParam(2) As SqlClient.SqlParameter
                                    ' The lookup passes only the active flag, the job position and
                                    ' the pile code to GetDataTable. The job number is not part of
                                    ' it.
                                    arrSQLParam(0) = New SqlClient.SqlParameter("@IsActive", True)
                                    arrSQLParam(1) = New SqlClient.SqlParameter("@JobPosition", strJob_Postion)
                                    arrSQLParam(2) = New SqlClient.SqlParameter("@PileNumber", strPile_Code)

                                    Dim dt As DataTable = clsDBiPiler.GetDataTable(arrSQLParam)

                                    ' When a match exists, only the two times are passed to
                                    ' Update, keyed by the iPilerID of the first returned row.
                                    ' Otherwise every field of the pile goes to Insert.
                                    If dt.Rows.Count > 0 Then
                                        Dim lstParam As New List(Of SqlClient.SqlParameter)
                                        lstParam.Add(New SqlClient.SqlParameter("@StartTme", dtStartTime))
                                        lstParam.Add(New SqlClient.SqlParameter("@PilingTime", dtPilingTime))
                                        Dim ID As Guid = dt.Rows(0)("iPilerID")

                                        clsDBiPiler.Update(ID, lstParam.ToArray)

                                    Else
                                        ' Length and size are passed as the scaled strings built
                                        ' above and may be empty. The current time is passed
                                        ' twice, followed by True.
                                        clsDBiPiler.Insert(strJob_Nro, strJob_Name, strJob_Postion, strHammer_Type, strHammer_Weight, strPile_Code, dtStartTime, dtPilingTime, strPile_Len, strPile_Size, strPile_Manufacturer, strB, strComment, strBlowNum, strPileLevel, strLocCoords_X, strLocCoords_Y, Date.Now, Date.Now, True)

                                    End If

                                    'End Insert database

                                    bgWorkerImportData.ReportProgress(Convert.ToInt32(((i) * (100 / arrFiles.Count))))

                                Catch ex As Exception
                                    ' Reached when a pile fails, so no progress is reported for
                                    ' that pile. The message box is shown from the worker thread,
                                    ' which waits until it is dismissed before moving on to the
                                    ' next pile.
                                    System.Windows.Forms.MessageBox.Show(ex.Message)
                                End Try

                            Next
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next

            ' Deletion runs after the loop whether the loop finished or was cancelled. A failed
            ' delete is ignored and the folder remains.
            If blnDeleteFolder = True Then
                Try
                    ' The recursive delete removes the whole temporary folder created by
                    ' UnZipFiles, including any non-XML files extracted from the archive.
                    IO.Directory.Delete(strFolderPath, True)
                Catch ex As Exception

                End Try
            End If

        End If
    End Sub
End Class
