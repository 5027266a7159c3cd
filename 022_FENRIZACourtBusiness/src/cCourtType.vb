' Case numbers: a court type's numbering sequence (tblSequenceNumber, which several court types
' may share) and its format, e.g. "{YYYY}-{CT}-{SEQ6}{ID}": {YYYY}/{YY} the open year, {CT} the court
' type's code, {SEQn} the sequence number in n digits, {ID} the defendant identifier.
Namespace FENRIZA.Court.Business

    Partial Public Class cSequenceNumber

        ''' <summary>The court types that number their cases with this sequence.</summary>
        Public ReadOnly Property UsedByCourtTypes As cCourtTypes
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                If lGlobals Is Nothing Then Return New cCourtTypes
                Return lGlobals.CourtTypes.Subset(Of cCourtTypes)(lGlobals.CourtTypes.Where(Function(c) c.SequenceNumberID = SequenceNumberID))
            End Get
        End Property

        ''' <summary>Takes the next number of the sequence (stored at once, so no two users get the same).</summary>
        Public Function GetNextSequenceNumber() As Integer
            Dim lNext As Integer = CIntFromObj(Scalar(_DB, "UPDATE tblSequenceNumber SET SequenceNumber = ISNULL(SequenceNumber, 0) + 1 WHERE SequenceNumberID = @ID; SELECT SequenceNumber FROM tblSequenceNumber WHERE SequenceNumberID = @ID", "@ID", SequenceNumberID))
            SequenceNumber = lNext
            MarkClean()
            Return lNext
        End Function

    End Class

    Partial Public Class cCourtType

        ''' <summary>
        ''' The case's number (or, with pUniform, its uniform number) in the court type's format.
        ''' A case without a sequence number takes the next of the court type's sequence, and its
        ''' open year from its open date (or today).
        ''' </summary>
        Public Function AssignCaseNumber(ByVal pCase As cCase, ByVal pUniform As Boolean) As String
            If pCase.CaseSequenceNumber <= 0 Then
                Dim lSequence As New cSequenceNumber(_DB)
                If lSequence.Load(SequenceNumberID) = 0 Then Throw New CourtException("Court type " & CourtTypeCode & " has no case number sequence.", CourtException.ExceptionType.Database)
                pCase.CaseSequenceNumber = lSequence.GetNextSequenceNumber
            End If
            If pCase.CaseOpenYear <= 0 Then pCase.CaseOpenYear = If(pCase.CaseOpenDate = Date.MinValue, _DB.GetCurrentDateTime, pCase.CaseOpenDate).Year
            Dim lFormat As String = If(pUniform AndAlso UniformCaseNumberFormat <> "", UniformCaseNumberFormat, If(CaseNumberFormat = "", "{YYYY}-{CT}-{SEQ6}{ID}", CaseNumberFormat))
            Dim lNumber As String = lFormat.Replace("{YYYY}", pCase.CaseOpenYear.ToString("0000")).Replace("{YY}", (pCase.CaseOpenYear Mod 100).ToString("00")).Replace("{CT}", CourtTypeCode).Replace("{ID}", If(pCase.DefendantIdentifier, "").Trim)
            Return Text.RegularExpressions.Regex.Replace(lNumber, "\{SEQ(\d*)\}", Function(m) pCase.CaseSequenceNumber.ToString(New String("0"c, Math.Max(1, CIntFromObj(m.Groups(1).Value)))))
        End Function

    End Class

End Namespace
