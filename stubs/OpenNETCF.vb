' Stand-in for the OpenNETCF library of the handheld: SoundPlayer hands on to
' System.Media.SoundPlayer, and Registry.CurrentUser to Microsoft.Win32.Registry.CurrentUser.
Namespace OpenNETCF.Media

    Public Class SoundPlayer
        Private ReadOnly player As New System.Media.SoundPlayer

        Public Property SoundLocation() As String
            Get
                Return player.SoundLocation
            End Get
            Set(ByVal value As String)
                player.SoundLocation = value
            End Set
        End Property

        Public Sub Play()
            player.Play()
        End Sub

        Public Sub [Stop]()
            player.Stop()
        End Sub
    End Class

End Namespace

Namespace OpenNETCF.Win32

    Public NotInheritable Class Registry
        Public Shared ReadOnly Property CurrentUser() As Microsoft.Win32.RegistryKey
            Get
                Return Microsoft.Win32.Registry.CurrentUser
            End Get
        End Property
    End Class

End Namespace
