Imports System.Net.NetworkInformation
Imports System.IO

Public Class clsWifi
	Public Shared Function DetectWifi() As Boolean

		Dim i As Integer = 0
		Dim str As String = ""
		Dim statusStr As String = ""
		Dim interPrc As New Process
		interPrc.StartInfo.CreateNoWindow = True
		' ... Set FileName of ProcessStartInfo. 
		interPrc.StartInfo.FileName = "netsh"
		interPrc.StartInfo.Arguments = "wlan show interface"
		' ... Redirect output stream of process. 
		interPrc.StartInfo.RedirectStandardOutput = True
		' ... Disable shell. 
		interPrc.StartInfo.UseShellExecute = False
		' ... Start the process and get output. A host with no netsh has no Wi-Fi to report.
		Try
			interPrc.Start()
		Catch ex As System.ComponentModel.Win32Exception
			Return False
		End Try
		' Read all output before WaitForExit. Waiting first can deadlock once netsh fills the
		' redirected pipe.
		Dim output As String = interPrc.StandardOutput.ReadToEnd()
		' ... Wait for exit. 
		interPrc.WaitForExit()
		interPrc.Dispose()
		Dim sr As StringReader = New StringReader(output)
		Dim line As String = Nothing 'defining a variable to hold the line information 
		While (InlineAssignHelper(line, sr.ReadLine) IsNot Nothing)
			line = line.Trim
			If (line.StartsWith("General Failure")) Then
				Exit While 'important 
			ElseIf (line.StartsWith("State")) Then
				statusStr = line.Substring(line.IndexOf(":") + 1).TrimEnd(" "c).TrimStart(" "c)
			ElseIf (line.StartsWith("SSID")) Then
				' This only counts when a State line came before this SSID line. "BSSID" lines
				' don't match.
				If statusStr.Trim.ToUpper = "CONNECTED" Then
					Return True
				End If
			End If
		End While
		' Empty output, a failure line, or no connected interface all give False.
		Return False
	End Function
	Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
		target = value
		Return value
	End Function
End Class
