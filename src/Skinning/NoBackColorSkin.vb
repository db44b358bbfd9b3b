' Skins a control through the inherited skin base while reporting through ChangeBackColor that the
' control's background color should stay unchanged.
Imports System.Windows.Forms
Imports Sunisoft.IrisSkin
Imports System.ComponentModel

Namespace Skinning
Friend Class NoBackColorSkin
    Inherits ControlSkinBase

    ''' <summary>
    ''' Passes the control and engine straight to the base constructor.
    ''' </summary>
    Public Sub New(ByVal ctl As Control, ByVal engine As SkinEngine)
        MyBase.New(ctl, engine)
    End Sub
    '有些内容最好不要皮肤化，就重载此属性
    Protected Overrides ReadOnly Property ChangeBackColor() As Boolean
        Get
            Return False
        End Get
    End Property

End Class
End Namespace
