' Holds a FENRIZAClassAssigner reference through a plain read/write property with no other logic;
' the Designer attribute gives it the Windows Forms ParentControlDesigner, so child controls can
' be placed on it at design time.
Imports FENRIZA.Core
<ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner,System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
Public Class FENRIZAContainerControl
#Region "Control Fields"
    Private _fenrizaClassAssigner As FENRIZAClassAssigner = Nothing
#End Region

#Region "Control Properties"
    Public Property FENRIZAClassAssigner() As FENRIZAClassAssigner
        Get
            Return _fenrizaClassAssigner
        End Get
        Set(ByVal value As FENRIZAClassAssigner)
            _fenrizaClassAssigner = value
        End Set
    End Property
#End Region

End Class
