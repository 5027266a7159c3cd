' The delegates of ucCitationGrid's shared events and the answers of its citation number check,
' as the grid, the wizard and the case screens raise, handle and compare them.
Public Delegate Sub NextStepEventHandler(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub PreviousStepEventHandler(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub FocusNextStepEventHandler(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub SetPreviousCitationEventHandler(ByVal sender As Object, ByVal e As EventArgs)
''' <summary>The handler writes the statute or template ID into sender.</summary>
Public Delegate Sub GetStatuteIDEventHandler(ByRef sender As Integer, ByVal e As EventArgs)
Public Delegate Sub GetTemplateIDEventHandler(ByRef sender As Integer, ByVal e As EventArgs)

Partial Public Class ucCitationGrid

    Public Enum CitationNumberValidationAnswer
        ValidNewCitation
        Ignore
        CouldNotValidate
        Cancel
        ZeroLengthNoActionNecessary
        UseCitationFromOtherCase
        CreateNewCitationWithCitationNumber
        UseUnassignedCitation
        RevertCitationNumber
        ChangeInOtherCase
        Add_NoCopy
        Add_CopyNumber
        Add_CopyAll
        CopyPreviousValues
    End Enum

End Class
