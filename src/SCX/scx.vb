' Plain data classes describe a connection's authentication, auto-connect flags, child settings
' and history. They carry no behaviour beyond constructors that fill chosen properties. Properties
' left unset keep their declared defaults, and each class can be built with no arguments.
Option Explicit On
Option Strict On
Imports System.Web.Script.Serialization

Namespace SCX
    ''' <summary>
    ''' The two-argument constructors pair one key source (psk or pubkey) with one extra method
    ''' (xauth or eap). No constructor sets both psk and pubkey, or both xauth and eap. Whatever is
    ''' not passed stays Nothing, and otp stays False unless assigned.
    ''' </summary>
    Public Class Auth
        Public Property psk As Psk = Nothing
        Public Property pubkey As Pubkey = Nothing
        Public Property xauth As Xauth = Nothing
        Public Property eap As Eap = Nothing
        Public Property otp As Boolean = False
        Public Sub New()
        End Sub
        Public Sub New(psk As Psk)
            Me.psk = psk
        End Sub
        Public Sub New(psk As Psk, xauth As Xauth)
            Me.psk = psk
            Me.xauth = xauth
        End Sub
        Public Sub New(psk As Psk, eap As Eap)
            Me.psk = psk
            Me.eap = eap
        End Sub
        Public Sub New(pubkey As Pubkey, xauth As Xauth)
            Me.pubkey = pubkey
            Me.xauth = xauth
        End Sub
        Public Sub New(pubkey As Pubkey, eap As Eap)
            Me.pubkey = pubkey
            Me.eap = eap
        End Sub
    End Class
    Public Class Eap
        ''' <summary>
        ''' Without an initializer this defaults to False, unlike Xauth.can_save, which defaults to
        ''' True.
        ''' </summary>
        Public Property can_save As Boolean
        Public Sub New()
        End Sub
        Public Sub New(can_save As Boolean)
            Me.can_save = can_save
        End Sub
    End Class
    Public Class Psk
        Public Property id As String
        ''' <summary>
        ''' New(id) leaves secret as Nothing.
        ''' </summary>
        Public Property secret As String = Nothing
        Public Sub New()
        End Sub
        Public Sub New(id As String)
            Me.id = id
        End Sub
        Public Sub New(id As String, secret As String)
            Me.id = id
            Me.secret = secret
        End Sub
    End Class
    Public Class Xauth
        Public Property can_save As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(can_save As Boolean)
            Me.can_save = can_save
        End Sub
    End Class
    Public Class Pubkey
        Public Property id As String
        Public Property cert As String
        Public Property key As String
        Public Property cacert As String()
        Public Sub New()
        End Sub
        ''' <summary>
        ''' cert and key are left Nothing by this constructor.
        ''' </summary>
        Public Sub New(id As String, cacert As String())
            Me.id = id
            Me.cacert = cacert
        End Sub
    End Class
    Public Class AutoConnect
        Public Property name As String = Nothing
        Public Property required As Boolean = False
        Public Property enabled As Boolean = False
    End Class
    Public Class Child
        Public Property proposals As String() = {"default"}
        Public Property rekey_time As Integer = 0
        Public Property remote_ts As String() = {"0.0.0.0/0"}
        Public Sub New()
        End Sub
        Public Sub New(remote_ts As String())
            Me.remote_ts = remote_ts
        End Sub
    End Class
    Public Class History
        ''' <summary>
        ''' Both values stay 0 until assigned, since the constructor sets nothing.
        ''' </summary>
        Public Property connect_time As Integer = 0
        Public Property connect_result As Integer = 0
        Public Sub New()
        End Sub
    End Class
End Namespace
