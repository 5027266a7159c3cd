' What the main program's (010) main window asks of the business library: its saved screen
' layouts cleared, files moved to a processed folder, the case lists' party locks
' (tblCaseListPartyTracker), and e-mailed documents' paths and recipients.
Namespace FENRIZA.Court.Business

    Partial Public Class cUserPreferences
        ''' <summary>Deletes the user's saved screen layouts (all of them with pAll).</summary>
        Public Sub ClearUI(ByVal pAll As Boolean)
            For Each lPreference As cUserPreference In Items.ToList
                lPreference.Delete(True)
            Next
            Clear()
        End Sub
    End Class

    Partial Public Class cCaseListPartyTrackers
        Inherits FENRIZABaseClassCollection(Of cCaseListPartyTracker)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cGlobal

        ''' <summary>Which user works which case list (a party's lock on a list query).</summary>
        Public ReadOnly Property CaseListPartyTracker As cCaseListPartyTrackers
            Get
                Return GetGlobalCollection(Of cCaseListPartyTrackers)()
            End Get
        End Property

        ''' <summary>Releases the user's locks on case lists.</summary>
        Public Sub RemoveCaseListPartyLocks(ByVal pPartyID As Integer)
            Database.ExecuteNonQuery(Command(Database, "DELETE FROM tblCaseListPartyTracker WHERE PartyID = @PartyID", "@PartyID", pPartyID))
            CaseListPartyTracker.Refresh()
        End Sub

        ''' <summary>Moves a file (an import once processed), over an existing one with pOverwrite, trying again pRetries times while it is in use.</summary>
        Public Sub MoveFile(ByVal pSource As String, ByVal pDestination As String, ByVal pRetries As Integer, ByVal pOverwrite As Boolean)
            For lTry As Integer = 0 To Math.Max(0, pRetries)
                Try
                    If pOverwrite AndAlso IO.File.Exists(pDestination) Then IO.File.Delete(pDestination)
                    IO.File.Move(pSource, pDestination)
                    Exit Sub
                Catch ex As IO.IOException When lTry < pRetries
                    Threading.Thread.Sleep(500)
                End Try
            Next
        End Sub

    End Class

    Partial Public Class cCaseEmailDocument
        <DBColumn("nvarchar")>
        Public Property DocumentPath As String
            Get
                Return CStrFromObj(GetValue("DocumentPath"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentPath", value)
            End Set
        End Property

        ''' <summary>Whether the document may be served on parties by e-mail.</summary>
        <DBColumn("bit")>
        Public Property IsServiceable As Boolean
            Get
                Return CBoolFromObj(GetValue("IsServiceable"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsServiceable", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseDocumentService
        <DBColumn("nvarchar")>
        Public Property ToEmailAddress As String
            Get
                Return CStrFromObj(GetValue("ToEmailAddress"))
            End Get
            Set(ByVal value As String)
                SetValue("ToEmailAddress", value)
            End Set
        End Property
    End Class

End Namespace
