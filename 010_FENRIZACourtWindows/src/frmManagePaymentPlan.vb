' Designer part of the payment plan form, disposing its component container and holding plan,
' loading and case state plus a shared creation event.
Option Explicit On
Option Strict On

Imports FENRIZA.Common

Imports FENRIZA.Core


Imports FENRIZA.Court.Core
Imports FENRIZA.Court.Utilities

Imports System.ComponentModel
Imports FENRIZA.Court.Business

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmManagePaymentPlan
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal and only when the designer created
            ' a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures base disposal runs even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Properties"
    Private _plan As cPaymentPlan
    Private mbloading As Boolean
    Private _currentCase As cCase
    ''' <summary>
    ''' Shared, so handlers attach to the class, not one form instance.
    ''' </summary>
    Public Shared Event PaymentPlanCreated As PaymentPlanCreatedEventHandler

#End Region

End Class
