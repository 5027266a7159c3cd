' Shows a document from a path in a viewer and offers a Sign tool that collects signatures through
' frmSignature. With no signature objects, one signature is captured and exposed as Signature, and
' the form closes with OK. With signature objects, each one is prompted in turn and imports its
' own signature, and then the form closes with OK. Closing any other way leaves DialogResult at
' Cancel.
Imports FENRIZA.Court.Business

Public Class frmDocumentPreview

#Region "Fields"
    ''' <summary>
    ''' Starts as the blank resource image, so Signature returns it when nothing was signed.
    ''' </summary>
    Private _signature As Image = My.Resources.party_signature_blank
    Private _SigObjects As List(Of ISignatureObject) = Nothing
#End Region

#Region "Constructor"
    Private Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ' Returning cancel by default assists with all options except to sign when requested.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Public Sub New(ByVal path As String)
        Me.New(path, True)
    End Sub

    Public Sub New(ByVal path As String, ByVal showSignatureOption As Boolean)
        ' Calls the parameterless constructor so the designer setup and the Cancel default run
        ' before the viewer is set.
        MyClass.New()

        viewer.Url = New Uri(path)
        ' When this is false, the Sign tool is disabled and the form is only a preview.
        Me.utmMain.Tools("Sign").SharedProps.Enabled = showSignatureOption
    End Sub

    Public Sub New(ByVal path As String, ByVal pSigObjects() As ISignatureObject)
        MyClass.New()

        viewer.Url = New Uri(path)
        Me.utmMain.Tools("Sign").SharedProps.Enabled = True

        _SigObjects = New List(Of ISignatureObject)
        For Each sig As ISignatureObject In pSigObjects
            _SigObjects.Add(sig)
        Next
    End Sub

#End Region

#Region "Public properties"
    Public ReadOnly Property Signature() As Image
        Get
            Return _signature
        End Get
    End Property
#End Region

#Region "Control Event Handlers"
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key.ToLower
            Case "print"
            Case "sign"
                If _SigObjects Is Nothing Then
                    Using sigWindow As New frmSignature
                        If sigWindow.ShowDialog = DialogResult.OK Then
                            Me._signature = sigWindow.Signature
                            Me.DialogResult = DialogResult.OK
                            Me.Close()
                        End If
                    End Using
                Else
                    ' Every object is prompted even if an earlier prompt was cancelled. A
                    ' cancelled prompt imports nothing for that object, yet the form still closes
                    ' with OK.
                    For Each SigObject As ISignatureObject In _SigObjects
                        Using frmSign As New frmSignature()
                            frmSign.Text = SigObject.SignatureDescription
                            frmSign.ExpectedSignature = SigObject.ExpectedSignature
                            If frmSign.ShowDialog = DialogResult.OK Then SigObject.ImportSignature(frmSign.Signature)
                        End Using
                    Next
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
        End Select
    End Sub
#End Region

End Class
