Option Strict On
Option Explicit On
#Region "Namespaces"
Imports CourtEntities
#End Region
''' <summary>
''' Citation details control for Civil Traffic UC.
''' </summary>
Partial Public Class ucCitationGrid
    Inherits System.Windows.Forms.UserControl
    Implements FENRIZA.Court.Business.ICitationControl

#Region "Private Variables"
    Private _ParentCase As Business.cCase = Nothing
    Private _DLNumber As String = String.Empty
    Private _charge As Business.cCaseCharge = Nothing
    Private _ttbAgencyLoaded As Boolean = False
    Private _ttbStateLoaded As Boolean = False
    Private _ittbVehicleColorLoaded As Boolean = False
    Private _ittbVehicleMakeLoaded As Boolean = False
    Private _ittbVehicleStyleLoaded As Boolean = False
    Public CopiedPrevious As Boolean = False
    Private _filling As Boolean = False
#End Region

#Region "Constructor"
    ''' <summary>
    ''' InitializeComponent must run first; before it, the designer fields are Nothing and setting
    ''' the labels below would throw.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Me.txtCitationNumber.Focus()
        ' The copy and clear labels start hidden, and nothing in this constructor shows them.
        lblCopy.Visible = False
        lblClearCitation.Visible = False
    End Sub

#End Region

End Class
