' Hosts a case tracking control for one case inside a panel. Assigning CaseObject, whether in the
' constructor or later, calls SetupDisplay. On first use, SetupDisplay lazily builds the control
' for that case and focuses it. Closing the form disposes the control and drops the case.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZA.FENRIZALib.Utility

Public Class frmCaseStorageItems
    Inherits FENRIZAForm

    Private WithEvents _uccaseTracking As ucCaseTracking = Nothing
    Private WithEvents _case As cCase = Nothing

    Public Sub New()
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Sub New(ByVal pcase As cCase)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.CaseObject = pcase

    End Sub

#Region " Properties "
    ''' <summary>
    ''' Setting a non-Nothing case creates the tracking control on first use and focuses it.
    ''' </summary>
    Public Property CaseObject() As cCase
        Get
            Return Me._case
        End Get
        Set(ByVal Value As cCase)
            Me._case = Value
            Call SetupDisplay()
        End Set
    End Property

#Region " Public Methods "

    Public ReadOnly Property CaseTrackingControl() As ucCaseTracking
        Get
            If Me._uccaseTracking Is Nothing Then
                ' The control is built with the case current at first access; later CaseObject
                ' assignments only focus the existing control.
                Me._uccaseTracking = New ucCaseTracking(Me.CaseObject)
                Me._uccaseTracking.Dock = DockStyle.Fill
                Me.pnlCaseTracking.Controls.Add(Me._uccaseTracking)
                PersistUI.PersistLoadControlData(Me._uccaseTracking, String.Empty)
                Me._uccaseTracking.BringToFront()
            End If
            Return Me._uccaseTracking
        End Get
    End Property
#End Region

#Region " Private Methods "
    Private Sub SetupDisplay()
        ' The parameterless constructor builds no tracking control until a case is assigned.
        If Me._case IsNot Nothing Then
            Me.CaseTrackingControl.Focus()
        End If
    End Sub
#End Region
#End Region


    Private Sub frmCaseStorageItems_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me._uccaseTracking IsNot Nothing Then
            Me._uccaseTracking.Dispose()
        End If
        Me._case = Nothing
    End Sub

End Class
