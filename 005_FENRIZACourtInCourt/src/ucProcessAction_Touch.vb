' Designer-side half of a touch user control: it declares a picture box, a ShowCaseSearch event
' and a CaseCount property, and extends disposal so bindings are cleared before designer
' components are released.
Imports System.Windows
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucProcessAction_Touch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' ClearBindings runs first, inside Try, so the Finally block still calls base disposal if
        ' it throws.
        Try
            'custom code
            ClearBindings()
            ' Components are released only on explicit disposal, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picAdd As System.Windows.Forms.PictureBox

#Region "Declarations"


    Public Event ShowCaseSearch As ShowCaseSearchEventHandler

#End Region


#Region "Properties"

#Region "ProcessAction"
    ''' <summary>
    ''' Auto-implemented, so it starts at zero until set.
    ''' </summary>
    Public Property CaseCount() As Integer
#End Region

#End Region

End Class
