' Declares the child controls, six public events and private flags of the ucCaseBond user control,
' which derives from FENRIZABaseSingleUC, with Option Explicit On requiring every variable to be
' declared.
Option Explicit On

Imports FENRIZA.Court.Business

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'Required by the Visual Basic Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach handlers to these controls through Handles clauses, and
    ''' Friend access makes them reachable anywhere in the assembly.
    ''' </summary>
    Friend WithEvents txtDepositorAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblDepositorPartyID As System.Windows.Forms.Label
    Friend WithEvents txtDepositorName As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtPartyCode As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkSameAsDefendant As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlRelatedCases As System.Windows.Forms.Panel
    ''' <summary>
    ''' This grid is a ComponentOne C1FlexGrid rather than a standard Windows Forms grid.
    ''' </summary>
    Friend WithEvents fgRelatedCaseBonds As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblBondStatus2 As Label

    ''' <summary>
    ''' Each event uses an explicit delegate type, so handlers must match that signature, and
    ''' RaiseEvent does nothing when no handler is attached.
    ''' </summary>
    Public Event ShowAddCaseEvent As ShowAddCaseEventEventHandler
    Public Event PayEstreature As PayEstreatureEventHandler
    Public Event ReleaseBond As ReleaseBondEventHandler
    Public Event MotionBondEvent As MotionBondEventEventHandler
    Public Event SelectRelease As SelectReleaseEventHandler
    Public Event Override As OverrideEventHandler

#Region " Private Member Variables "
    ''' <summary>
    ''' These flags start as False when the control is created.
    ''' </summary>
    Private bUpdatingCasebond As Boolean

    Private mbLoading As Boolean
#End Region

    ''' <summary>
    ''' This list is Nothing until assigned.
    ''' </summary>
    Private _CaseBondIDs As List(Of Integer)
    Private bLoaded As Boolean

    Private bInitcboReceiptNumber As Boolean

End Class
