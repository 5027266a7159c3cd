' Declares the controls and private state of a charge-details user control that implements
' IChargeDetails. It holds essential-facts text boxes for the initial, prosecutor and court
' stages, each paired with a CourtTranslatedTextBox, plus a deferment status lookup and an end
' date box. The controls are WithEvents, so handlers can bind to them with Handles clauses.
Option Strict On
Imports FENRIZA.Court.Business
Imports FENRIZA.CommonControls
Imports FENRIZA.CommonControls.ucCaseCharges
Imports FENRIZA.Court.CourtControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IChargeDetails

    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtInitialEssentialFacts As System.Windows.Forms.TextBox
    Friend WithEvents txtInitialEssentialFactID As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents txtProsecutorEssentialFacts As System.Windows.Forms.TextBox
    Friend WithEvents txtProsecutorEssentialFactID As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents txtCourtEssentialFacts As System.Windows.Forms.TextBox
    Friend WithEvents txtCourtEssentialFactID As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents lblDispositionInactive As System.Windows.Forms.Label
    Friend WithEvents lblDefermentDateTo As System.Windows.Forms.Label
    Friend WithEvents luProsecutorDefermentStatus As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents lblDefermentStatus As System.Windows.Forms.Label
    Friend WithEvents pdbProsecutorDefermentEndDate As FENRIZA.GalsaLix.CourtDateBox

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The sentencing, court type and case charges references start as Nothing, so code that reads
    ''' them must allow for that until they are assigned.
    ''' </summary>
    Private _sentencing As ISentencing
    Private _courtType As FENRIZA.Court.Business.cCourtType
    Private _CaseCharges As cCaseCharges

#End Region


#Region " Code "

    Private _lastFocusedControl As Control

#End Region


#Region " IChargeDetails Code "

    ''' <summary>
    ''' The event's signature comes from the interface's TabChangedEventHandler delegate, so
    ''' IChargeDetails consumers can subscribe without knowing this concrete class.
    ''' </summary>
    Public Event TabChanged As IChargeDetails.TabChangedEventHandler Implements IChargeDetails.TabChanged

#End Region


End Class
