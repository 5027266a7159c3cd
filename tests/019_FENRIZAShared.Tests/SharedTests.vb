' Exercises shared helpers: XML serialization of the small Reply type, the date picker whose value
' may be empty, and PDF building. Tiff makes blank TIFF images of distinct sizes in memory. These
' become PDF pages that are reordered, rotated, split and turned back into an image, so sizes and
' rotations show which page went where.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports FENRIZA.Shared
Imports FENRIZA.Shared.ImageManipulation
Imports Xunit

Public Class SharedTests

    Public Class Reply
        Public Property Number As String
    End Class

    <Fact>
    Public Sub SerializationReadsItsOwnTypeAndGivesNothingForAnother()
        Dim lText As String = Serialization.FENRIZAXmlSerialization.SerializeUtf8(New Reply With {.Number = "7"})
        Assert.Contains("encoding=""utf-8""", lText)
        Assert.Equal("7", Serialization.FENRIZAXmlSerialization.Deserialize(Of Reply)(lText).Number)
        ' CanDeserialize refuses a root element of another type. Text that is not XML gives
        ' Nothing from Deserialize instead of throwing.
        Assert.False(Serialization.FENRIZAXmlSerialization.CanDeserialize(Of Reply)("<Other/>"))
        Assert.Null(Serialization.FENRIZAXmlSerialization.Deserialize(Of Reply)("not xml"))
    End Sub

    <Fact>
    Public Sub DatePickerValueMayBeEmpty()
        Using lPicker As New NullableDateTimePicker
            Dim lChanges As Integer
            AddHandler lPicker.ValueChanged, Sub(s, e) lChanges += 1
            ' Only three of the four assignments raise ValueChanged. After Nothing, Date.MinValue
            ' also reads as empty, so that assignment changes nothing and lChanges ends at 3.
            lPicker.Value = New Date(2024, 5, 6)
            Assert.Equal(New Date(2024, 5, 6), lPicker.Value)
            lPicker.Value = Nothing
            Assert.Null(lPicker.Value)
            lPicker.Value = Date.MinValue
            Assert.Null(lPicker.Value)
            lPicker.Value = New Date(2024, 5, 7)
            Assert.Equal(3, lChanges)
        End Using
    End Sub

    Private Shared Function Tiff(ByVal pWidth As Integer, ByVal pHeight As Integer) As Byte()
        Using lImage As New Bitmap(pWidth, pHeight), lMs As New MemoryStream
            lImage.Save(lMs, ImageFormat.Tiff)
            Return lMs.ToArray
        End Using
    End Function

    <Fact>
    Public Sub ImagesBecomePdfPagesThatCanBeReorderedAndSplit()
        Using lDoc As New WebSupergoo.ABCpdf11.Doc
            PDFHelper.AddImageToPdf(lDoc, Sub(x) x.SetData(Tiff(40, 20)), 0)
            PDFHelper.AddImageToPdf(lDoc, Sub(x) x.SetData(Tiff(30, 60)), 0)
            Assert.Equal(2, lDoc.PageCount)
            Dim lPdf As Byte() = PDFHelper.GetPDFBytes(lDoc)
            ' Page 2 comes first, turned 90, and page 1 second, turned -90. The second split page
            ' then reports 270, which is -90 taken within 0 to 360, and the first page renders at
            ' the 30 by 60 size of the second image.
            Dim lOrdered = PDFHelper.GetPDFInCertainOrder(lPdf, {New PDFOperation With {.Page = 2, .Rotation = 90}, New PDFOperation With {.Page = 1, .Rotation = -90}}.ToList, True)
            Dim lSplit = PDFHelper.SplitPDFPages(lOrdered)
            Assert.Equal(2, lSplit.Count)
            Using lFirst As New WebSupergoo.ABCpdf11.Doc
                lFirst.Read(lSplit(1))
                Assert.Equal(270, lFirst.ObjectSoup(1).Rotation)
            End Using
            Using lTiff = PDFHelper.ConvertPDFPageToTif(lSplit(0), 1), lImage As Image = Image.FromStream(lTiff)
                Assert.Equal(New Size(30, 60), lImage.Size)
            End Using
        End Using
    End Sub

End Class
