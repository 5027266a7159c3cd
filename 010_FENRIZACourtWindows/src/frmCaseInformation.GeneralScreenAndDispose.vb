' Keeps one ucGeneralScreen per general presentation key of a case's court type, so cases that
' share a key reuse the same control. Clearing only detaches the case from the cached control and
' leaves it in the cache. Dispose calls the form's own cleanup before and after the designer
' components are released.
Imports FENRIZA.Court.Business
Imports GalsaLix
Imports CourtControls

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Properties And Variables"

#End Region

#Region "Methods"
    Public Function GetGeneralControl(ByVal pCase As cCase) As ucGeneralScreen
        ' The cache key comes from the presentation record, so a case without one cannot be
        ' served.
        If pCase.CourtTypePresentation Is Nothing Then
            Throw New Exception("Presentation Record Missing for Court Type - " + pCase.CourtTypeCode)
        End If

        ' A cached control is returned as is, without being given pCase.
        If _ucGeneral.ContainsKey(pCase.CourtTypePresentation.GeneralPresentationKey) Then
            Return _ucGeneral(pCase.CourtTypePresentation.GeneralPresentationKey)
        End If
        Dim lGeneralControl As New ucGeneralScreen(pCase)

        Try
            If Not _ucGeneral.ContainsKey(pCase.CourtTypePresentation.GeneralPresentationKey) Then
                _ucGeneral.Add(pCase.CourtTypePresentation.GeneralPresentationKey, lGeneralControl)
            End If

        Catch ex As Exception

        End Try

        Return lGeneralControl
    End Function

    Public Sub ClearGeneralScreen(ByVal pGeneralPresentationKey As String)
        ' Unknown keys are silently ignored.
        If _ucGeneral.ContainsKey(pGeneralPresentationKey) Then
            _ucGeneral.Item(pGeneralPresentationKey).CaseObject = Nothing
        End If
    End Sub

    Public Sub ClearGeneralScreen(ByVal pucGeneralScreen As ucGeneralScreen)
        ' Clears whichever control is cached under this control's key, which may not be the passed
        ' instance.
        If _ucGeneral.ContainsKey(pucGeneralScreen.GeneralPresentationKey) Then
            _ucGeneral.Item(pucGeneralScreen.GeneralPresentationKey).CaseObject = Nothing
        End If
    End Sub
#End Region

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs before designer components are disposed; PostDispose runs after them.
        DisposeAllOfThisJunk()


        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If

        PostDispose()

        MyBase.Dispose(disposing)
    End Sub

End Class
