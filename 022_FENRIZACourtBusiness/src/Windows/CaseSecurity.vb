' How the main program's (010) case menu seals, expunges, hides and opens up a case: each sets the
' case's security (CourtConstants.CaseSecurity) and stores the case; CaseSecurityChanged tells the
' screens. And a few things its start and error handling ask of the data layer and globals.
Namespace FENRIZA.Court.Business

    Partial Public Class cCase

        Private Sub SetCaseSecurity(ByVal pSecurity As CourtConstants.CaseSecurity)
            CaseSecurity = pSecurity
            Save()
        End Sub

        Public Sub SealCase()
            SetCaseSecurity(CourtConstants.CaseSecurity.Sealed)
        End Sub

        Public Sub UnSealCase()
            SetCaseSecurity(CourtConstants.CaseSecurity.Normal)
        End Sub

        Public Sub ExpungeCase()
            SetCaseSecurity(CourtConstants.CaseSecurity.Expunged)
        End Sub

        Public Sub UnExpungeCase()
            SetCaseSecurity(CourtConstants.CaseSecurity.Normal)
        End Sub

        Public Sub SetConfidential()
            SetCaseSecurity(CourtConstants.CaseSecurity.Confidential)
        End Sub

        Public Sub SetPublic()
            SetCaseSecurity(CourtConstants.CaseSecurity.Normal)
        End Sub

        Public Sub HideCaseFromWeb()
            SetCaseSecurity(CourtConstants.CaseSecurity.HideFromWeb)
        End Sub

        Public Sub UnHideCaseFromWeb()
            SetCaseSecurity(CourtConstants.CaseSecurity.Normal)
        End Sub

        Public Sub SetVORRequired()
            SetCaseSecurity(CourtConstants.CaseSecurity.VORRequired)
        End Sub

        Public Sub RemoveVORRequired()
            SetCaseSecurity(CourtConstants.CaseSecurity.Normal)
        End Sub

    End Class

    Partial Public Class CourtDataLayer
        ''' <summary>Tells this data layer apart from others in the same process (error reports show it).</summary>
        Public ReadOnly Property InstanceID As Guid = Guid.NewGuid
    End Class

    Partial Public Class cGlobal
        ''' <summary>Set while errors are to be neither logged nor shown (the program is closing).</summary>
        Public Property DontShowError As Boolean

        ''' <summary>Whether the field defaults hold fields of the table.</summary>
        Public Function TableExistsInFieldDefaults(ByVal pFieldTableName As String) As Boolean
            Return FieldDefaults.Any(Function(f) String.Equals(If(f.FieldTableName, "").Trim, If(pFieldTableName, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

End Namespace
