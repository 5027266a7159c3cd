' Lazily creates two shared SigPlusNET objects, calling SetTabletState(1) on each when it is first
' created, and disposes both in DisposeSignetObjects. After disposal the next property read builds
' a fresh object. GetSignature shows frmSignature modally and passes back its Signature.
Option Strict Off
Option Explicit On
Imports Topaz

Module GlobalSig
    Private WithEvents _SigPlusNET1 As Topaz.SigPlusNET = Nothing
    Private WithEvents _SigPlusNET2ForImaging As Topaz.SigPlusNET = Nothing

    Public ReadOnly Property SigPlusNet1_Global() As Topaz.SigPlusNET
        Get
            If _SigPlusNET1 Is Nothing Then
                _SigPlusNET1 = New Topaz.SigPlusNET
                _SigPlusNET1.SetTabletState(1)
            End If
            Return _SigPlusNET1
        End Get
    End Property
    Public ReadOnly Property SigPlusNet2ForImaging_Global() As Topaz.SigPlusNET
        Get
            If _SigPlusNET2ForImaging Is Nothing Then
                _SigPlusNET2ForImaging = New Topaz.SigPlusNET
                _SigPlusNET2ForImaging.SetTabletState(1)
            End If

            Return _SigPlusNET2ForImaging
        End Get
    End Property

    ''' <summary>
    ''' Clears each field after Dispose, so a later property read builds a new object instead of
    ''' returning a disposed one; calling it twice does nothing the second time.
    ''' </summary>
    Public Sub DisposeSignetObjects()

        If Not _SigPlusNET2ForImaging Is Nothing Then
            _SigPlusNET2ForImaging.Dispose()
            _SigPlusNET2ForImaging = Nothing
        End If

        If Not _SigPlusNET1 Is Nothing Then
            _SigPlusNET1.Dispose()
            _SigPlusNET1 = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Returns Nothing when the dialog closes with anything but OK; Using disposes the form on both
    ''' paths, after Signature has been read.
    ''' </summary>
    Public Function GetSignature(ByVal prompt As String) As Image
        Using uSig As New frmSignature(prompt)
            If uSig.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Return uSig.Signature
            End If
        End Using
        Return Nothing
    End Function
    ''' <summary>
    ''' Same flow, but passes byt on to the frmSignature constructor.
    ''' </summary>
    Public Function GetSignature(ByVal prompt As String, ByVal byt() As Byte) As Image
        Using uSig As New frmSignature(prompt, byt)
            If uSig.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Return uSig.Signature
            End If
        End Using
        Return Nothing
    End Function

End Module
