Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' A barcode scanner on a serial port. Each line it sends (ended by CR or LF) is raised as
''' BarcodeScanned on the thread that created the scanner, so handlers may use the form's controls.
''' A leading AIM symbology identifier ("]" and two characters) is passed as the format.
''' </summary>
Public Class clsScanner
    Implements IDisposable

    Public Event BarcodeScanned(ByVal strBarcode As String, ByVal strFormat As String)

    Private WithEvents m_spPort As SerialPort
    Private ReadOnly m_scContext As SynchronizationContext
    Private ReadOnly m_sbReceived As New System.Text.StringBuilder
    Private m_blnEnabled As Boolean = True

    Public Sub New(ByVal strPort As String, ByVal intBaudRate As Integer, ByVal parity As Parity, ByVal intDataBits As Integer, ByVal stopBits As StopBits, ByVal handshake As Handshake)
        m_spPort = New SerialPort(strPort, intBaudRate, parity, intDataBits, stopBits)
        m_spPort.Handshake = handshake
        m_scContext = If(SynchronizationContext.Current, New SynchronizationContext)
    End Sub

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return m_spPort.IsOpen
        End Get
    End Property

    Public Sub Open()
        m_spPort.Open()
    End Sub

    Public Sub Close()
        m_spPort.Close()
    End Sub

    ''' <summary>
    ''' Scans are passed on again; anything read while disabled is dropped.
    ''' </summary>
    Public Sub EnableScanner()
        SyncLock m_sbReceived
            m_sbReceived.Length = 0
            m_blnEnabled = True
        End SyncLock
    End Sub

    Public Sub DisableScanner()
        SyncLock m_sbReceived
            m_blnEnabled = False
        End SyncLock
    End Sub

    ''' <summary>
    ''' Sounds that a scan was taken.
    ''' </summary>
    Public Sub EmitBeep()
        System.Media.SystemSounds.Beep.Play()
    End Sub

    ''' <summary>
    ''' Sounds that the scanned pipe is not on file.
    ''' </summary>
    Public Sub EmitNotOnFile()
        System.Media.SystemSounds.Hand.Play()
    End Sub

    Private Sub m_spPort_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles m_spPort.DataReceived
        Dim lstBarcodes As New List(Of String)
        SyncLock m_sbReceived
            Dim strData As String = m_spPort.ReadExisting()
            If Not m_blnEnabled Then Return
            m_sbReceived.Append(strData)
            Dim strAll As String = m_sbReceived.ToString
            Dim intEnd As Integer = strAll.LastIndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf})
            If intEnd < 0 Then Return
            lstBarcodes.AddRange(strAll.Substring(0, intEnd).Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
            m_sbReceived.Remove(0, intEnd + 1)
        End SyncLock
        For Each strLine As String In lstBarcodes
            Dim strFormat As String = ""
            Dim strBarcode As String = strLine
            If strLine.StartsWith("]") AndAlso strLine.Length > 3 Then
                strFormat = strLine.Substring(0, 3)
                strBarcode = strLine.Substring(3)
            End If
            m_scContext.Post(Sub() RaiseEvent BarcodeScanned(strBarcode, strFormat), Nothing)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_spPort.Dispose()
    End Sub

End Class
