' Holds the designer-managed half of a user control that derives from FENRIZABaseSingleUC and
' implements ICaseProcessAction. It declares the component container and the child controls: date
' boxes, translated text boxes and labels, a FlexGrid, buttons and a text box. It also declares
' private state: a case count, lists of case process actions and case charges with matching
' integer lists, and a case docket.
Imports FENRIZA.Business
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.EntityTypeEnum
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Constants
Imports FENRIZA.GalsaLix
Imports FENRIZA.Court.CourtConstants
Imports FENRIZA.Common.Constants
Imports C1.Win.C1SpellChecker
Imports FENRIZA.Legislative
Imports FENRIZA.Court.InCourt
Imports FENRIZA.Common.CustomDictionary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucCaseProcessActionManualSave
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose; a finalizer call passes
            ' False and skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base control is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents pdbArrestDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents FenrizaTranslatedTextBox1 As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents FenrizaTranslatedLabel2 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents FenrizaTranslatedLabel3 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents FenrizaTranslatedTextBox2 As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents fgCases As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CaseSearchButton As Button
    Friend WithEvents RemoveBtn As Button
    Friend WithEvents txtArrestCaseNumber As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents ptgdbEndEffectiveDate As GalsaLix.CourtDateBox
    Friend WithEvents lblEndEffectiveDate As Label

    ''' <summary>
    ''' Dim at class level is Private, so the count starts at 0, and the lists and docket below
    ''' start as Nothing until assigned.
    ''' </summary>
    Dim _caseCount As Integer
    Private _unchangedCPAs As List(Of cCaseProcessAction)
    Private _unchangedCpaIds As List(Of Integer)
    Private _unchangedCpaCaseCharges As List(Of cCaseProcessActionCaseCharge)
    Private _unchangedCpaCaseChargeIds As List(Of Integer)
    Private _unsavedCPACCs As List(Of cCaseProcessActionCaseCharge)
    Private mcAutoDocketCaseDocket As cCaseDocket

End Class
