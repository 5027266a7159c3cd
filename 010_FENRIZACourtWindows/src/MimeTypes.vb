' Guesses a file's type by reading its first bytes and comparing them with a fixed list of
' FileType headers, each at its own offset. On first use, GetFileType builds that list and its
' largest offset-plus-length. It then reads that many bytes plus one and returns the first header
' that matches. A ZIP match is narrowed by listing the archive's entries, and anything unmatched
' falls back to TXT.
Imports System.IO
Imports System.IO.Compression
Imports System.Linq
Imports System.Collections.Generic

Public Class MimeTypes
    ''' <summary>
    ''' InitializeHeaders fills both once; maxSize is how many header bytes GetFileType must read.
    ''' </summary>
    Private Shared fileTypes As List(Of FileType)
    Private Shared maxSize As Integer
    ''' <summary>
    ''' The only type checked at a nonzero offset; its 512 offset plus 4 bytes makes maxSize 516.
    ''' </summary>
    Private Shared ReadOnly WORD As FileType = New FileType(New Byte() {236, 165, 193, 0}, "doc", "application/msword", 512)
    Private Shared ReadOnly MSDOC As FileType = New FileType(New Byte() {208, 207, 17, 224, 161, 177, 26, 225}, "doc", "application/msword")
    ''' <summary>
    ''' WORDX and TXT have no header bytes and are never in the search list, so Header.Length is
    ''' never read on them.
    ''' </summary>
    Private Shared ReadOnly WORDX As FileType = New FileType(Nothing, "docx", "application/vnd.openxmlformats-officedocument.wordprocessingml.document")
    Private Shared ReadOnly RTF As FileType = New FileType(New Byte() {123, 92, 114, 116, 102, 49}, "rtf", "application/rtf")
    Private Shared ReadOnly PDF As FileType = New FileType(New Byte() {37, 80, 68, 70}, "pdf", "application/pdf")
    Private Shared ReadOnly XML As FileType = New FileType(New Byte() {114, 115, 105, 111, 110, 61, 34, 49, 46, 48, 34, 63, 62}, "xml", "text/xml")
    Private Shared ReadOnly JPEG As FileType = New FileType(New Byte() {255, 216, 255}, "jpg", "image/jpeg")
    Private Shared ReadOnly PNG As FileType = New FileType(New Byte() {137, 80, 78, 71, 13, 10, 26, 10}, "png", "image/png")
    Private Shared ReadOnly GIF As FileType = New FileType(New Byte() {71, 73, 70, 56}, "gif", "image/gif")
    Private Shared ReadOnly BMP As FileType = New FileType(New Byte() {66, 77}, "bmp", "image/bmp")
    Private Shared ReadOnly ZIP As FileType = New FileType(New Byte() {80, 75, 3, 4}, "zip", "application/x-compressed")

    Private Shared ReadOnly TXT As FileType = New FileType(Nothing, "txt", "text/plain")

    Public Shared Function GetFileType(file As String) As FileType
        InitializeHeaders()
        ' Holds maxSize + 1 bytes, and the read below fills at most maxSize + 1.
        Dim header As Byte() = New Byte(maxSize) {}
        Dim fileSizeRead As Integer

        ' Read the file header
        Using fileReader As FileStream = New FileStream(file, FileMode.Open, FileAccess.Read)
            fileSizeRead = fileReader.Read(header, 0, maxSize + 1)
        End Using

        ' The first match returns, so the list order decides which type is tried first, for
        ' example MSDOC before WORD.
        For Each candidate As FileType In fileTypes
            ' A candidate is compared only when more bytes were read than its offset plus header
            ' length; a shorter file skips it.
            If fileSizeRead > candidate.Offset + candidate.Header.Length Then
                If header.Skip(candidate.Offset).Take(candidate.Header.Length).SequenceEqual(candidate.Header) Then
                    ' A ZIP header never returns ZIP itself; CheckIfDocx picks WORDX or TXT.
                    If candidate.Extension = "zip" Then
                        Return CheckIfDocx(file)
                    End If

                    Return candidate
                End If
            End If
        Next

        Return TXT
    End Function

#Region "Helper Methods"

    Private Shared Function CheckIfDocx(file As String) As FileType
        Using archive = ZipFile.OpenRead(file)
            ' Any entry under "word/" marks the archive as WORDX, and other archives count as TXT.
            ' Errors opening the archive reach the caller.
            If archive.Entries.Any(Function(z) z.FullName.StartsWith("word/")) Then
                Return WORDX
            Else
                Return TXT
            End If
        End Using
    End Function

    Private Shared Sub InitializeHeaders()
        ' Runs only while fileTypes is Nothing, so the list and maxSize are computed once.
        If fileTypes Is Nothing Then
            fileTypes = New List(Of FileType) From {PDF, MSDOC, WORD, JPEG, ZIP, RTF, PNG, GIF, BMP, XML}
            maxSize = fileTypes.Max(Function(f) f.Offset + f.Header.Length)
        End If
    End Sub

#End Region

End Class

Public Class FileType
    Public Property Header As Byte()

    Public Property MimeType As String

    Public Property Extension As String

    Public Property Offset As Integer

    Public Sub New(mheader As Byte(), mextension As String, mmimeType As String, Optional moffset As Integer = 0)
        Me.MimeType = mmimeType
        Me.Header = mheader
        Me.Offset = moffset
        Me.Extension = mextension
    End Sub

End Class
