' Designer-generated half of a partial user control that derives from FENRIZABaseSingleUC and
' declares its case-number inputs, sentencing panel and restitution button as fields.
Imports CourtWin.Framework
Imports System.Threading.Thread
Imports CourtConstants
Imports FENRIZA.GalsaLix
Imports CourtWin
Imports CourtWin.Enums
Imports CourtWin.Business
Imports CourtWin.Interfaces
Imports System
Imports FENRIZA.Court.BusinessObjects
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucCaseCharge
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, Handles clauses bind to whichever control is currently
    ''' assigned, so reassigning a field moves its handlers to the new instance.
    ''' </summary>
    Friend WithEvents txtAgencyCaseNumber As TextBox
    Friend WithEvents pnlSentencing As Panel
    Friend WithEvents txtSAOCaseNumber As TextBox
    Friend WithEvents btnRestitution As Button

End Class
