' Case notes in the main program (010): the files attached to a note (each an image record of its
' own), who a note is shared with (tblCaseNoteShare) and who may read it.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseNoteDocument
        <DBColumn("bit")>
        Public Property IsUserUploaded As Boolean
            Get
                Return CBoolFromObj(GetValue("IsUserUploaded"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsUserUploaded", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DocumentPath As String
            Get
                Return CStrFromObj(GetValue("DocumentPath"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentPath", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DocumentName As String
            Get
                Return CStrFromObj(GetValue("DocumentName"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentName", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseNoteDocument
        Implements IImageClass

        Private _Documents As cDocuments

        ''' <summary>The pages of the attached file (documents filed under tblCaseNoteDocument).</summary>
        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments Implements IImageClass.Documents
            Get
                If _Documents Is Nothing Then
                    _Documents = New cDocuments(Me)
                    If Not IsNew Then _Documents.LoadBySourceTableIDSourceTableName(ID, GetTableName())
                End If
                Return _Documents
            End Get
        End Property

        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments Implements IImageClass.Documents
            Get
                Return Me.Documents()
            End Get
        End Property

        Public Property DocumentCount As Integer Implements IImageClass.DocumentCount
            Get
                Return Documents.Count
            End Get
            Set(ByVal value As Integer)
            End Set
        End Property

        Public ReadOnly Property ClassID As Integer Implements IImageClass.ClassID
            Get
                Return ID
            End Get
        End Property

        ''' <summary>The text the image screens list the record by.</summary>
        Public ReadOnly Property DisplayText As String Implements IImageClass.DisplayText
            Get
                Return DocumentName
            End Get
        End Property

        Public Function ClassGetTableName() As String Implements IImageClass.ClassGetTableName
            Return GetTableName()
        End Function

        ''' <summary>Files the imported file as the attachment's pages: a PDF or TIFF as such, any other file as one page of its own kind.</summary>
        Public Sub AddDocumentsForImportFile(ByVal pFileName As String)
            Dim lExtension As String = IO.Path.GetExtension(pFileName).TrimStart("."c).ToLowerInvariant
            Using lFile As IO.FileStream = IO.File.OpenRead(pFileName)
                Select Case lExtension
                    Case "pdf" : Documents.AddPDFStream(lFile, 1, True)
                    Case "tif", "tiff" : Documents.AddTiffDocument(lFile, 1)
                    Case Else
                        Dim lPage As cDocument = Documents.CreateNew
                        lPage.SourceTableName = GetTableName()
                        lPage.SourceTableID = ID
                        lPage.DocumentExtension = lExtension
                        lPage.DocumentSequence = 1
                        lPage.PageSequence = Documents.Count(1)
                        lPage.Save()
                        lPage.SaveImage(lFile, True, 1, True, "", True, True)
                End Select
            End Using
        End Sub
    End Class

    Partial Public Class cCaseNote

        ''' <summary>Whether the note is shared with the party (user).</summary>
        Public Function IsSharedWithParty(ByVal pPartyID As Integer) As Boolean
            If IsNew Then Return False
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblCaseNoteShare WHERE CaseNoteID = @CaseNoteID AND PartyID = @PartyID", "@CaseNoteID", ID, "@PartyID", pPartyID)) > 0
        End Function

        ''' <summary>Shares the note with exactly these parties (users): others lose it, new ones get it.</summary>
        Public Sub SyncShareParties(ByVal pPartyIDs As List(Of Integer))
            If IsNew Then Save()
            Scalar(_DB, "DELETE FROM tblCaseNoteShare WHERE CaseNoteID = @CaseNoteID", "@CaseNoteID", ID)
            For Each lPartyID As Integer In If(pPartyIDs, New List(Of Integer)).Distinct
                Scalar(_DB, "INSERT INTO tblCaseNoteShare (CaseNoteID, PartyID) VALUES (@CaseNoteID, @PartyID)", "@CaseNoteID", ID, "@PartyID", lPartyID)
            Next
        End Sub

        ''' <summary>A note that is not private may be read by all; a private or linked one by its writer and those it is shared with.</summary>
        Public ReadOnly Property LoggedInUserCanView As Boolean
            Get
                If ePrivateNote <> NoteType.PrivateNote AndAlso ePrivateNote <> NoteType.LinkedNote Then Return True
                If LoggedInUserCanUpdate Then Return True
                Dim lUser As FENRIZALib.FENRIZAUser = If(CourtDataLayer.DLShared Is Nothing, Nothing, CourtDataLayer.DLShared.CurrentUser)
                Return lUser IsNot Nothing AndAlso IsSharedWithParty(lUser.PartyID)
            End Get
        End Property

    End Class

    Partial Public Class cCaseNotes
        ''' <summary>The notes the logged-in user may read.</summary>
        Public Function GetViewableNotes() As List(Of cCaseNote)
            Return Items.Where(Function(n) Not n.IsDeleted AndAlso n.LoggedInUserCanView).ToList
        End Function
    End Class

End Namespace
