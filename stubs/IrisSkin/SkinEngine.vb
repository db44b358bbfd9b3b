' Stand-in for Sunisoft.IrisSkin, a commercial skin engine that no package registry serves.
' It holds only the members this program calls, keeps what it is given and skins nothing.
Imports System.IO
Imports System.Windows.Forms

Namespace Sunisoft.IrisSkin
Public Class SkinEngine
    Public SkinStream As Stream
    Public SkinAllForm As Boolean
    Public SkinDialogs As Boolean
    Public SkinScrollBar As Boolean
End Class

Public Class ControlSkinBase
    Protected ReadOnly SkinControl As Control
    Protected ReadOnly Engine As SkinEngine

    Public Sub New(ByVal ctl As Control, ByVal engine As SkinEngine)
        SkinControl = ctl
        Me.Engine = engine
    End Sub

    Protected Overridable ReadOnly Property ChangeBackColor() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
End Namespace
