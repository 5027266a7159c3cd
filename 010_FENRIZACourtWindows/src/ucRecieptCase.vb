Option Explicit On

Imports FENRIZA.Core
Imports FENRIZA.Utility
Imports FENRIZA.Controls
Imports FENRIZA.Core.Utilities
Imports FENRIZA.DradaNo
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business

Imports FENRIZA.CourtDataLayer
Imports FENRIZA.Workflow.Business
Imports FENRIZA.Court.Business.Cashiering
Imports FENRIZA.Court.Business.Cashiering.BusinessLogic

Imports CourtConstants.Constants


''' <summary>
''' Partial form of the control that represents the rows of the grid in the 
''' case grid on the receipt form.  We override the dispose method to make sure 
''' events are unhooked and to try and fix the memory leaks.
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucRecieptCase
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose always runs, even when DisposeMyStuff or
        ' components.Dispose throws, so the base control's own resources are still released.
        Try
            ' This runs on both paths, when disposing is True and when it is False. It also
            ' runs before the base class disposes, so the child controls still exist when it
            ' runs.
            DisposeMyStuff()
            ' The components container is disposed only on the explicit Dispose path. On the
            ' finalizer path, other managed objects may already have been finalized and must
            ' not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
