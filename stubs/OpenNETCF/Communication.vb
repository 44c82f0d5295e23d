' Stand-in for OpenNETCF.Desktop.Communication, the desktop side of a link to a Windows Mobile
' device over ActiveSync (RAPI). No such link exists on this machine, so no device is ever seen
' connected: Connect finds none, and the ActiveSync events never fire.
Namespace OpenNETCF.Desktop.Communication

    Public Class RAPI
        Private ReadOnly m_objActiveSync As New ActiveSync()

        Public ReadOnly Property Connected As Boolean = False

        Public ReadOnly Property ActiveSync As ActiveSync
            Get
                Return m_objActiveSync
            End Get
        End Property

        ''' <summary>Looks for a device; there is none, so Connected stays False.</summary>
        Public Sub Connect()
            _Connected = False
        End Sub

        Public Sub Disconnect()
            _Connected = False
        End Sub
    End Class

    Public Class ActiveSync
        ''' <summary>Raised when a device connects; never, here.</summary>
        Public Event Active()
        ''' <summary>Raised when a device disconnects; never, here.</summary>
        Public Event Disconnect()
    End Class

End Namespace
