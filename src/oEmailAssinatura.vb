' Holds one e-mail signature row as plain properties (numeric Id, description, image bytes and
' image link), which oCadEmailAssinatura fills and saves.
Option Strict Off
Option Explicit On


Public Class oEmailAssinatura
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set
            _Id = Value
        End Set
    End Property
    Private _Id As Integer
    Public Property Descricao() As String
        Get
            Return _Descricao
        End Get
        Set
            _Descricao = Value
        End Set
    End Property
    Private _Descricao As String
    ''' <summary>
    ''' Must not be Nothing when the object is saved, because Salvar reads its Length to size the
    ''' binary parameter.
    ''' </summary>
    Public Property ImagemBytes() As Byte()
        Get
            Return _ImagemBytes
        End Get
        Set
            _ImagemBytes = Value
        End Set
    End Property
    Private _ImagemBytes() As Byte
    Public Property LinkHrefImagem() As String
        Get
            Return _LinkHrefImagem
        End Get
        Set
            _LinkHrefImagem = Value
        End Set
    End Property
    Private _LinkHrefImagem As String
End Class
