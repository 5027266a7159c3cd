''' <summary>
''' Picks the interventions of a probation dosage from the InterventionType lookups. The codes come
''' in and go out joined by "~|~"; SelectedCodes holds the ticked codes after OK.
''' </summary>
Public Class frmInterventionEditor

    Public Sub New(ByVal codes As String)
        InitializeComponent()

        Dim current() As String = Split(If(codes, String.Empty), "~|~")
        For Each lk As cLookup In (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "InterventionType" Order By x.Description)
            clbInterventions.Items.Add(New cComboItem(lk.Description, lk.Code), current.Contains(lk.Code))
        Next
    End Sub

    Public ReadOnly Property SelectedCodes As String
        Get
            Return Join((From x As cComboItem In clbInterventions.CheckedItems Select CStr(x.Value)).ToArray, "~|~")
        End Get
    End Property

End Class
