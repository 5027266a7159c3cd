' The keying job through the citation grid.
Imports System.Drawing
Imports System.Windows.Forms
Imports CitationScanTransmitterInternal
Imports CitationScanTransmitterInternal.Business
Imports Xunit

Partial Public Class ProgramTests

    <Fact>
    Public Sub KeyingACitationNumberValidatesIt()
        Using host As New Form, grid As New CitationGrid
            grid.Connectionstring = ConnectionString
            host.Controls.Add(grid)
            host.Show()
            grid.StartNewBatch()
            Dim good As CitationScanTransmitter.Core.cCitation = bCitation.CreateCitation(Page())
            Dim bad As CitationScanTransmitter.Core.cCitation = bCitation.CreateCitation(Page())
            grid.AddCitation(good)
            grid.AddCitation(bad)
            For Each entry In {Tuple.Create(1, "12345671"), Tuple.Create(2, "12345672")}
                Assert.True(grid.cg.StartEditing(entry.Item1, 4))
                grid.cg.Editor.Text = entry.Item2
                Assert.True(grid.cg.FinishEditing())
            Next
            Assert.Equal("12345671", good.CitationNumber)
            Assert.True(good.Valid)
            Assert.False(bad.Valid)
        End Using
    End Sub

End Class
