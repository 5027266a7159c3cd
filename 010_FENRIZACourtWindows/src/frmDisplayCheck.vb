' Shows a check image, passed in as a byte array, in an image viewer dialog. The constructor
' licenses the IXXP imaging component and stores the bytes. The image is only decoded and fitted
' to the viewer when the form is Shown. On close, the viewer's image is disposed and the byte
' reference is dropped; on dispose, the file named by TempName is deleted.
Option Explicit On

Imports System.Drawing.Printing
Imports System.IO

Public Class frmDisplayCheck

#Region " Private Properties and Methods "

    Private Property TempName() As String

    Private _checkImage As Byte() = Nothing
    
    Private Sub DisplayImage()
        ' Decodes CheckImage through IXXP, which the constructor has already licensed.
        Dim IMX As Drarivan.ImagXpressSdk.ImageX = Drarivan.ImagXpressSdk.ImageX.FromByteArray(IXXP, CheckImage, 1)
        IXView.Image = IMX
        ' ScaleToBest fits the whole check into the visible viewer area.
        IXView.ZoomToFit(Drarivan.ImagXpressSdk.ZoomToFitType.ScaleToBest)
    End Sub

#End Region

#Region " Public Methods and properties "

    Public Sub New(ByVal pcheckImage As Byte())


        InitializeComponent()
        ' Licensing runs right after InitializeComponent creates IXXP, and before Shown triggers
        ' any decoding.
        IXXP.Licensing.UnlockRuntime(1908224971, 373671632, 1341321345, 16819)

        IXXP.Licensing.LicenseEditionChoice = Drarivan.ImagXpressSdk.LicenseEditionType.DotNetEdition
        CheckImage = pcheckImage

    End Sub

#End Region

#Region "Event Handlers"

    Private Property CheckImage() As Byte()
        Get
            Return _checkImage
        End Get
        Set(value As Byte())
            _checkImage = value
        End Set
    End Property


    Private Sub frmDisplayCheck_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DisplayImage()
    End Sub

    Private Sub frmDisplayCheck_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' Any failure of this delete is ignored by the empty Catch.
            File.Delete(TempName)
            _checkImage = Nothing
        Catch
        End Try
    End Sub

    Private Sub frmDisplayCheck_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        _checkImage = Nothing

        If IXView IsNot Nothing Then
            ' This skips a viewer that is already disposed or being torn down during shutdown;
            ' otherwise the image it holds is disposed explicitly.
            If Not IXView.IsDisposed AndAlso Not IXView.Disposing Then
                If IXView.Image IsNot Nothing Then
                    IXView.Image.Dispose()
                    IXView.Image = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

#End Region

End Class
