' A form that hosts an image viewer, created on first use of the Viewer property and docked to
' fill pnlViewer. The default constructor builds the designer layout, then runs setup only outside
' design mode.
Imports Infragistics.Win
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Constants
Imports CourtConstants

Public Class frmScanBatch2
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not Me.DesignMode Then
            InitailizeForUse()
        End If
    End Sub

    Public Sub New(ByVal pbatch As FENRIZA.Court.Business.cScanBatch)
        Me.New()

        Dim ldesignmode As Boolean = Me.DesignMode
    End Sub

    Private WithEvents _viewer As FENRIZA.Court.CivilTraffic.ImageViewer
    Public ReadOnly Property Viewer() As FENRIZA.Court.CivilTraffic.ImageViewer
        Get
            ' The viewer is built and added to pnlViewer only once, so every later read returns
            ' the same instance.
            If _viewer Is Nothing Then
                _viewer = New FENRIZA.Court.CivilTraffic.ImageViewer(AddressOf GetOverridePrompt)
                _viewer.Dock = DockStyle.Fill
                pnlViewer.Controls.Add(_viewer)
            End If
            Return _viewer
        End Get
    End Property


    Private Sub InitailizeForUse()

    End Sub
End Class
