' Holds the designer-generated part of the criminal sentencing user control: its date, judge,
' county, restitution and probation fields, plus resource cleanup. On managed disposal, it
' detaches the suspension-dates helper from LengthGroupBox and disposes it, then disposes the
' component container, and finally calls the base control's Dispose.
Imports System.Collections.Specialized
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.GalsaLix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.ComponentModel.ToolboxItem(False)>
Partial Public Class ucCriminalSentencing
    Inherits FENRIZABaseSingleUC
    Implements ISentencing

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ptdSentenceEffectiveDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptlJudgeName As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pttSentencingJudgeID As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents pptCountyOfSupervision As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents cdbProbationStartDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblProbationStartDate As System.Windows.Forms.Label
    Friend WithEvents txtRestitutionAmountSentencing As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picJail As System.Windows.Forms.PictureBox
    Friend WithEvents picProbation As System.Windows.Forms.PictureBox
    Friend WithEvents cdbProbationEndDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblProbationEndDate As System.Windows.Forms.Label

#Region "Variables"
    Private _lastFocusedControl As System.Windows.Forms.Control

    ''' <summary>
    ''' Helper tied to LengthGroupBox; Dispose detaches it from that group box before disposing it.
    ''' </summary>
    Private _DLSuspensionDatesHelper As DLSuspensionDatesHelper
#End Region

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Helper cleanup sits inside this check, so it runs only when disposing is True and
            ' the designer container exists.
            If disposing AndAlso components IsNot Nothing Then
                If _DLSuspensionDatesHelper IsNot Nothing Then
                    _DLSuspensionDatesHelper.RemoveControls(LengthGroupBox)
                    _DLSuspensionDatesHelper.Dispose()
                End If
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base disposal still runs if helper or container cleanup throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
