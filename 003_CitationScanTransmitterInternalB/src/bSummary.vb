' Renders a batch summary as plain text for printing. The output is a header of batch details,
' then a numbered list of the uploaded citation numbers, then a blank clerk signature line.
Imports CitationScanTransmitter.Core

Public NotInheritable Class bSummary

#Region "  Constructors/Disposal  "

    Private Sub New()

    End Sub

#End Region

#Region "  Methods  "

    Public Overloads Shared Function Text(ByVal summary As cBatchSummary, ByVal internal As Boolean) As String

        Dim sb As New System.Text.StringBuilder

        With summary

            sb.Append("BATCH ID: " & .BatchID.ToString())
            sb.Append(vbNewLine)
            sb.Append("AGENCY: " & .Agency)
            sb.Append(vbNewLine)
            sb.Append("SEQUENCE: " & .Sequence.ToString())
            sb.Append(vbNewLine)
            sb.Append("CREATED: " & .CreateDate.ToString())
            sb.Append(vbNewLine)
            sb.Append("SCAN COMPLETE DATE: " & .UploadDate.ToString())
            sb.Append(vbNewLine)
            sb.Append(vbNewLine)
            sb.Append("CITATIONS UPLOADED")
            sb.Append(vbNewLine)
            sb.Append("---------------------------------------------")
            sb.Append(vbNewLine)

        End With

        Dim line As Integer = 0

        For Each c As cCitationSummary In summary.Citations

            line = line + 1
            ' Row numbers are right-aligned to three characters, so "1." becomes " 1.". From 100
            ' on, "100." is already four characters, so PadLeft leaves it as is and that row
            ' shifts one column right.
            sb.Append((line.ToString & ".").PadLeft(3, Convert.ToChar(" ")))
            ' Citation numbers are right-aligned in a 15-character field, and longer numbers are
            ' not cut.
            sb.Append(c.CitationNumber.PadLeft(15, Convert.ToChar(" ")))
            sb.Append(vbNewLine)

        Next

        sb.AppendLine()
        sb.AppendLine()
        sb.AppendLine()
        sb.AppendLine("Clerk Signature: ____________________________________________________")

        Return sb.ToString()

    End Function


#End Region

End Class
