' Hosts a case events grid inside the ugbEvents2 container and keeps it in step with the assigned
' case. Assigning CaseObject runs SetupDisplay, which builds the grid on first use and afterwards
' only refreshes it. A null case goes to ClearData instead. ShowAppearanceReason reaches the grid
' only during SetupDisplay, so set it before assigning the case.
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucGeneralCaseEvents
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Assigns the case through CaseObject, so the grid is built during construction.
    ''' </summary>
    Public Sub New(ByVal [case] As FENRIZA.Court.Business.cCase)
        Me.New()

        Me.CaseObject = [case]
    End Sub
#End Region

#Region " Private Data Members "
    Private WithEvents _case As Business.cCase
#End Region

#Region " Properties "
    Public Property CaseObject() As Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As Business.cCase)
            If Not Value Is _case Then
                _case = Value
            End If
            ' Runs even when the same case is assigned again, so reassigning the current case
            ' forces a grid refresh.
            SetupDisplay()
        End Set
    End Property

    Private _ShowAppearanceReason As Boolean = False
    Public Property ShowAppearanceReason() As Boolean
        Get
            Return _ShowAppearanceReason
        End Get
        Set(ByVal Value As Boolean)
            _ShowAppearanceReason = Value
        End Set
    End Property
#End Region

#Region " Methods "
    Private Sub SetupDisplay()
        ' Skips all work once the container is being torn down, so a late assignment does not
        ' touch disposed controls.
        If ugbEvents2.IsDisposed OrElse ugbEvents2.Disposing Then Return
        If _case Is Nothing Then
            ClearData()
            Return
        End If

        ' The fixed name lets ContainsKey find the grid on later calls. Until then the container
        ' is emptied and one grid is added.
        If Not ugbEvents2.Controls.ContainsKey("ucCaseEventsGrid") Then
            ugbEvents2.Controls.Clear()
            Dim uc As New FENRIZA.Court.Windows.ucCaseEventsGrid(_case)
            uc.ShowAppearanceReason = Me.ShowAppearanceReason
            uc.Name = "ucCaseEventsGrid"
            uc.Dock = DockStyle.Fill
            ugbEvents2.Controls.Add(uc)
            ugbEvents2.Refresh()
        Else
            If Not _case Is Nothing Then
                ugbEvents2.SuspendLayout()
                ' Index 0 is the grid, because the creation branch clears the container before
                ' adding it.
                CType(ugbEvents2.Controls(0), FENRIZA.Court.Windows.ucCaseEventsGrid).ShowAppearanceReason = Me.ShowAppearanceReason
                CType(ugbEvents2.Controls(0), FENRIZA.Court.Windows.ucCaseEventsGrid).RefreshControl(_case)
                ugbEvents2.ResumeLayout()
            End If
        End If
    End Sub
    Public Sub ClearData()
        _case = Nothing

        If ugbEvents2.Controls.ContainsKey("ucCaseEventsGrid") Then
            ' Passes the now-null case, so the grid is refreshed with no case but stays in place
            ' for reuse.
            CType(ugbEvents2.Controls("ucCaseEventsGrid"), FENRIZA.Court.Windows.ucCaseEventsGrid).RefreshControl(_case)
        End If
    End Sub
#End Region

End Class
