' Declares the designer-side part of a user control that acts as a case's general header through
' IGeneralHeader. It holds the header's panels, date boxes, translated labels and license buttons,
' a WithEvents reference to the case business object and a cached open date. It raises reopen,
' status and reopen-date events through the interface, plus separate events to get, print and
' reprint a license number. On disposal it detaches the parent form's key-down and read-only
' handlers before releasing the designer container and the base control.
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Constants
Imports FENRIZA.Core
Imports FENRIZA.eRecord
Imports FENRIZA.DradaNo


''' <summary>
''' ucCaseGeneralHeader class
''' </summary>
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucCaseGeneralHeader
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IGeneralHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents pnlThumbnail As System.Windows.Forms.Panel
    Friend WithEvents pdbProbationStartDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbPIACallDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbPIAFormsSentDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptlSchoolElect As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pttSchoolElect As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents pttCaseType As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pnlAppeal As System.Windows.Forms.Panel
    Friend WithEvents lblLowerTrib As System.Windows.Forms.Label
    Friend WithEvents txtLowerTrib As System.Windows.Forms.TextBox
    Friend WithEvents chkTotalCase As System.Windows.Forms.CheckBox
    Friend WithEvents btnReprintLicense As System.Windows.Forms.Button
    Friend WithEvents pnlReprintLicense As System.Windows.Forms.Panel
    Friend WithEvents pnlPrintLicense As System.Windows.Forms.Panel
    Friend WithEvents btnPrintLicense As System.Windows.Forms.Button
    Friend WithEvents pnlGetLicenseNumber As System.Windows.Forms.Panel
    Friend WithEvents btnGetLicenseNumber As System.Windows.Forms.Button
    Friend WithEvents lblLicenseNumber As System.Windows.Forms.Label

#Region "Fields"

    ''' <summary>
    ''' Being WithEvents, any Handles clauses on this field follow the object: assigning a new case
    ''' moves them to it, and assigning Nothing detaches them.
    ''' </summary>
    Private WithEvents _case As Business.cCase
    Private _CaseOpenDateCache As Date

#End Region

#Region "Events"
    ''' <summary>
    ''' These events carry the Implements clause, so a host holding only an IGeneralHeader reference
    ''' can subscribe to them.
    ''' </summary>
    Public Event CaseReopened As IGeneralHeader.CaseReopenedEventHandler Implements IGeneralHeader.CaseReopened
    Public Event ManageReopens As IGeneralHeader.ManageReopensEventHandler Implements IGeneralHeader.ManageReopens
    Public Event CaseStatusLookupChanged As IGeneralHeader.CaseStatusLookupChangedEventHandler Implements IGeneralHeader.CaseStatusLookupChanged
    Public Event ReopenReasonLookupChanged As IGeneralHeader.ReopenReasnLookupChangedEventHandler Implements IGeneralHeader.ReopenReasnLookupChanged
    Public Event ReopenCloseDateChanged As IGeneralHeader.ReopenCloseDateChangedEventHandler Implements IGeneralHeader.ReopenCloseDateChanged
    Public Event ReopenDateChanged As IGeneralHeader.ReopenDateChangedEventHandler Implements IGeneralHeader.ReopenDateChanged

#End Region

#Region "Events"

    ''' <summary>
    ''' These events have no Implements clause, so a host must hold the concrete ucCaseGeneralHeader
    ''' type to subscribe to them.
    ''' </summary>
    Public Event GetLicenseNumber As GetLicenseNumberEventHandler
    Public Event PrintLicenseNumber As PrintLicenseNumberEventHandler
    Public Event ReprintLicenseNumber As ReprintLicenseNumberEventHandler

#End Region

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing fenriZaClassAssigner1 or
        ' removing a handler throws.
        Try
            If Not fenriZaClassAssigner1 Is Nothing Then fenriZaClassAssigner1.Dispose()
            ' TypeOf returns False for Nothing, so a control with no parent form, or one whose
            ' form is not a FENRIZAForm, skips the handler removal.
            If TypeOf Me.ParentForm Is FENRIZAForm Then
                ' The TypeOf test just above means this DirectCast cannot throw.
                With DirectCast(Me.ParentForm, FENRIZAForm)
                    ' RemoveHandler with a delegate that is not in the form's handler list does
                    ' nothing, so this runs even if the handler was never attached.
                    RemoveHandler .KeyDown, AddressOf DoParentKeyDown
                    RemoveHandler .ReadOnlyChanged, AddressOf Me.HandleReadOnlyChange
                End With
            End If
            ' The designer container is released only on an explicit Dispose (disposing True), not
            ' on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
