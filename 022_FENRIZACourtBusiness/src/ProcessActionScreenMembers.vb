' What 010's process action (warrant) screens call of an action: its defaults, its line in a list,
' the event of its execute status, a save of the action alone, the changes made while dirty marking
' was suppressed told at last, and its warrant number stamped on the images of its status docket.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseProcessAction

        ''' <summary>The execute status (ExecuteStatusCode) changed.</summary>
        Public Event ExecuteStatusCodeChanged(ByVal sender As Object, ByVal e As EventArgs)

        Protected Overrides Sub OnValueChanged(ByVal pPropertyName As String, ByVal pFieldName As String)
            MyBase.OnValueChanged(pPropertyName, pFieldName)
            If String.Equals(pFieldName, "ExecuteStatusCode", StringComparison.OrdinalIgnoreCase) Then RaiseEvent ExecuteStatusCodeChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>"type warrant number (issued date)", as a list shows the action.</summary>
        Public ReadOnly Property NodeText As String
            Get
                Dim lText As String = ProcessActionTypeDescription
                If Not String.IsNullOrWhiteSpace(WarrantNumber) Then lText &= " " & WarrantNumber.Trim
                If IssueDate > Date.MinValue Then lText &= " (" & IssueDate.ToShortDateString & ")"
                Return lText.Trim
            End Get
        End Property

        ''' <summary>Fills what a new action lacks: order and issue dates today, the case's judge, issued to the case's first defendant.</summary>
        Public Sub SetDefaultValues()
            Dim lToday As Date = _DB.GetCurrentDateTime.Date
            If OrderDate = Date.MinValue Then OrderDate = lToday
            If IssueDate = Date.MinValue Then IssueDate = lToday
            Dim lCase As cCase = ParentCase
            If lCase Is Nothing Then Exit Sub
            If PartyJudgeID <= 0 Then PartyJudgeID = lCase.JudgeID
            If IssuedToPartyID <= 0 Then IssuedToPartyID = lCase.FirstDefendantID
        End Sub

        ''' <summary>Saves this action alone; pSuppressAutoDocket keeps the save from docketing (a restored copy is not a new event).</summary>
        Public Sub SaveSingleCaseCPA(ByVal pSuppressAutoDocket As Boolean)
            Dim lAutoDocket As Boolean = EnableAutoDocket
            If pSuppressAutoDocket Then EnableAutoDocket = False
            Try
                Save()
            Finally
                EnableAutoDocket = lAutoDocket
            End Try
        End Sub

        ''' <summary>Marks the action dirty and raises the change events of the columns changed while dirty marking was suppressed.</summary>
        Public Sub RaiseEventsForSuppressDirtyButAllowFieldChangeCollectionToBeModified()
            Dim lFields As String() = GetDirtyFields()
            If lFields.Length = 0 Then Exit Sub
            IsDirty = True
            For Each lField As String In lFields
                OnValueChanged(lField, lField)
            Next
        End Sub

        ''' <summary>Stamps "WARRANT # number" on each image of the action's status docket; nothing when it has no number or docket.</summary>
        Public Sub CheckToApplyWarrantNumberStamp()
            Dim lDocket As cCaseDocket = CurrentStatusDocket
            If String.IsNullOrWhiteSpace(WarrantNumber) OrElse lDocket Is Nothing Then Exit Sub
            Dim lStamp As New FENRIZALib.TiffUtilities.StampSettings(FENRIZALib.TiffUtilities.StampLocation.TopLeft) With {.Data = "WARRANT # " & WarrantNumber.Trim}
            For Each lPage As cDocument In lDocket.Documents.ToList
                Dim lImage As IO.MemoryStream = lPage.ImageStream
                If lImage Is Nothing OrElse lImage.Length = 0 Then Continue For
                Using lBitmap As Drawing.Bitmap = FENRIZALib.TiffUtilities.FormatOriginalImage(Nothing, Nothing, lImage),
                      lStamped As Drawing.Bitmap = FENRIZALib.TiffUtilities.ApplyStamp(lBitmap, lStamp, True),
                      lOut As IO.MemoryStream = FENRIZALib.TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(lStamped)
                    lPage.SaveImage(lOut)
                End Using
            Next
        End Sub

    End Class

End Namespace
