''' <summary>
''' A user control showing one court case, where the constructor passes the case's base item to the
''' base class, and setting CaseObject saves any case already held before swapping it in and showing
''' its base item.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ucDivorce
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    Public Sub New(ByVal pCase As FENRIZA.Court.Business.cCase)
        MyBase.New(pCase.ToBaseItem)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

    Private WithEvents _case As FENRIZA.Court.Business.cCase = Nothing
    Public Property CaseObject() As FENRIZA.Court.Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCase)
            ' The save runs even when the same case is reassigned or when value is Nothing.
            If _case IsNot Nothing Then
                _case.Save()
            End If

            If _case IsNot value Then
                _case = value
                If _case IsNot Nothing Then
                    SetupDisplay()
                End If
            End If
        End Set
    End Property

    Private Sub SetupDisplay()
        Me.ClassObject = _case.ToBaseItem
    End Sub

End Class
