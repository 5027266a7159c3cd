' Declares a private thirteen-member enumeration nested in the partial ucEfileReview control
' class.
Imports CourtDataLayer
Imports FENRIZA.Court.DAL
Imports FENRIZA.DradaNo
Imports FENRIZA.Common.Extensions
Imports FENRIZA.Shared
Imports FENRIZA.EFile
Imports Court
Imports FENRIZA.Shared.Extensions
Imports FENRIZA.EFile.Extensions
Imports FENRIZA.Enums
Imports FENRIZA.Court.BL
Imports Infragistics2.Win.UltraWinTabControl

Partial Class ucEfileReview
    Inherits FENRIZABaseSingleUC

#Region "enums"

    ''' <summary>
    ''' Members take implicit Integer values in declared order, from LastOrBusinessName as 0 to Zip
    ''' as 12, so inserting or reordering members shifts every later value.
    ''' </summary>
    Private Enum detailRow
        LastOrBusinessName
        FirstName
        MiddleName
        SSN
        DOB
        EmailAddress
        PhoneNumber
        ServiceRequested
        Address1
        Address2
        City
        State
        Zip
    End Enum

#End Region


End Class
