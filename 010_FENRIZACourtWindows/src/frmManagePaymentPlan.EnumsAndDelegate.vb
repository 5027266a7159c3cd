Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Constants
Imports FENRIZA.Court.Constants.cEnums
Imports FENRIZA.SharedRemoting
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FENRIZA.DradaNo
Imports FENRIZA.FENRIZALib

Partial Public Class frmManagePaymentPlan
    Inherits DradaNo.FENRIZAForm


#Region "Enum definitions"

    ''' <summary>Values representing the mode the Payment Plan is in.</summary>
    ''' <remarks>
    ''' <para>Changed to "None" value so as not to default to New and break the Cancel logic.</para>
    ''' </remarks>
    Private Enum PlanOpenMode
        ''' <summary>
        ''' Zero is the default for an unassigned PlanOpenMode field, so a mode that was never set
        ''' reads as None rather than Edit.
        ''' </summary>
        None = 0
        Edit
        [New]
    End Enum


    ' ReSharper disable UnusedMember.Local
    Private Enum fgcolsFees
        ''' <summary>
        ''' Members take the values 0 to 5 in declared order, so inserting or reordering one changes
        ''' every later value.
        ''' </summary>
        [Select]
        FeeCode
        Description
        AmountOutstanding
        DisplayPayeeParty
        CheckPayeeParty
    End Enum
    ' ReSharper restore UnusedMember.Local

#End Region


#Region "Public Events"
    Public Delegate Sub PaymentPlanCreatedEventHandler(pArrayCaseIDs As Integer())

#End Region 'Public Events

#Region "Form event handlers"

    Private Sub pnlPlanSummary_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlPlanSummary.Paint

    End Sub

#End Region

End Class
