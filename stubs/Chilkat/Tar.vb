' Stand-in for the Chilkat Tar component (ChilkatDotNet4, namespace Chilkat). Its licence check
' stays in force: UnlockComponent accepts no unlock code, and Untar works only once unlocked, so
' it always refuses here. The extraction itself is handed on to SharpZipLib.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Tar

Namespace Chilkat

    Public Class Tar
        Private m_blnUnlocked As Boolean

        Public ReadOnly Property LastErrorText As String = ""
        Public Property UntarFromDir As String = ""
        ''' <summary>Entries are always kept under UntarFromDir: rooted names lose their root.</summary>
        Public Property NoAbsolutePaths As Boolean = True

        ''' <summary>A licence check: no unlock code is accepted.</summary>
        Public Function UnlockComponent(ByVal unlockCode As String) As Boolean
            m_blnUnlocked = False
            _LastErrorText = "UnlockComponent: the unlock code is not valid for this component, so it stays locked."
            Return m_blnUnlocked
        End Function

        ''' <summary>Extracts the archive into UntarFromDir; returns the number of files, or -1.</summary>
        Public Function Untar(ByVal tarPath As String) As Integer
            If Not m_blnUnlocked Then
                _LastErrorText = "Untar: the component is not unlocked."
                Return -1
            End If
            Try
                Dim intFiles As Integer = 0
                Using fs = File.OpenRead(tarPath), archive = TarArchive.CreateInputTarArchive(fs, Text.Encoding.UTF8)
                    AddHandler archive.ProgressMessageEvent, Sub(a As TarArchive, entry As TarEntry, message As String)
                                                                 If Not entry.IsDirectory Then intFiles += 1
                                                             End Sub
                    archive.ExtractContents(UntarFromDir, False)
                End Using
                _LastErrorText = ""
                Return intFiles
            Catch ex As Exception
                _LastErrorText = "Untar: " & ex.Message
                Return -1
            End Try
        End Function
    End Class

End Namespace
