' Declares the designer-managed parts of a user control built on FENRIZABaseSingleUC that
' implements ICaseProcessAction: a case grid with search and remove buttons, an arrest case number
' box, a print toolstrip menu and an end effective date box, plus the designer's disposal
' override.
Imports System.ComponentModel
Imports CourtConstants
Imports FENRIZA.Business
Imports FENRIZA.Core
Imports FENRIZA.Utilities
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Utilities.Configuration
Imports FENRIZA.Court.FENRIZACourtGlobal
Imports FENRIZA.DradaNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> <ToolboxItem(False)> Partial Public Class ucCaseProcessAction
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class still releases its resources even if
        ' disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose call, and the container stays
            ' Nothing when the designer created no non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class attach to these
    ''' controls' events, and assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents FenrizaTranslatedLabel3 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents FenrizaTranslatedTextBox2 As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents fgCases As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CaseSearchButton As Button
    Friend WithEvents RemoveBtn As Button
    Friend WithEvents txtArrestCaseNumber As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents mnuPrint As ToolStripDropDownButton
    Friend WithEvents Print As ToolStripMenuItem
    Friend WithEvents ProcessAction As ToolStripMenuItem
    Friend WithEvents ptgdbEndEffectiveDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblEndDate As Label

    Private _caseCount As Integer
    Private mcAutoDocketCaseDocket As FENRIZA.Court.Business.cCaseDocket
End Class
