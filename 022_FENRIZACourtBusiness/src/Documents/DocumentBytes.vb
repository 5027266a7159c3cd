Namespace FENRIZA.Court.Business

    Partial Public Class cDocument

        Private _DocumentBytes As Byte()

        ''' <summary>
        ''' The bytes of the page's image as ImageStream reads them; what is set stands in their place
        ''' until it is set to Nothing (callers release it so). Not a column: the image is stored by SaveImage.
        ''' </summary>
        Public Property DocumentBytes As Byte()
            Get
                If _DocumentBytes IsNot Nothing Then Return _DocumentBytes
                Dim lStream As IO.MemoryStream = ImageStream
                Return If(lStream Is Nothing, Nothing, lStream.ToArray)
            End Get
            Set(ByVal value As Byte())
                _DocumentBytes = value
            End Set
        End Property

        ''' <summary>Takes the image from a file, as SaveImage takes it from a stream; pSave stores the row now.</summary>
        Public Function SaveImage(ByVal pFileName As String, Optional ByVal pAsOriginal As Boolean = False, Optional ByVal pSave As Boolean = True) As Boolean
            Using lFile As IO.FileStream = IO.File.OpenRead(pFileName)
                Return SaveImage(lFile, pAsOriginal, 0, pSave, "", pSave, True)
            End Using
        End Function

    End Class

End Namespace
