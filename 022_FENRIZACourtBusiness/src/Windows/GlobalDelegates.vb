' The screens that the main program (010) lends the business library when it starts
' (CourtGlobal.InitializeCourtModules): how it shows a court exception or a message, asks for a
' signature, a value, a party by code, the next event, a fee group, a fee or a division, prints a
' report to a stream, names a printer and shows stamped images. The business objects call them
' through cGlobal.
Imports System.Windows.Forms

Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal

        ''' <summary>
        ''' Each delegate type below is only a signature. The screen behind it is whatever the main
        ''' program passes to the matching Set method, and the business library calls it without
        ''' knowing which form answers.
        ''' </summary>
        Public Delegate Sub CourtExceptionDelegate(ByVal pTitle As String, ByVal pMessageType As CourtException.MessageType, ByVal pException As CourtException)
        Public Delegate Function GetSignatureDelegate(ByVal pPrompt As String) As Drawing.Image
        Public Delegate Function ShowMessageBoxDelegate(ByVal pMessage As String, ByVal pTitle As String, ByVal pButtons As MessageBoxButtons, ByVal pIcon As MessageBoxIcon) As DialogResult
        ''' <summary>
        ''' Both lists are reference objects, so a handler can fill or change pValues in place and
        ''' the caller sees those changes after the call; the Boolean is the handler's answer.
        ''' </summary>
        Public Delegate Function ShowValuePromptDelegate(ByVal pValues As List(Of Object), ByVal pCodes As List(Of String)) As Boolean
        Public Delegate Function ShowSearchPartyByCodeDelegate(ByVal pCode As String) As cParty
        ''' <summary>
        ''' The two report shapes differ. This one takes the items as a List with the field names to
        ''' print. The next takes an event and the items as an array. Both return the report as an
        ''' IO.Stream.
        ''' </summary>
        Public Delegate Function StreamFromReportDelegate(ByVal pCase As cCase, ByVal pQuery As cQuery, ByVal pItems As List(Of FENRIZABaseClassItem), ByVal pFieldNames As List(Of String)) As IO.Stream
        Public Delegate Function StreamFromReportAndAutoDocketDelegate(ByVal pCase As cCase, ByVal pEvent As cEvent, ByVal pQuery As cQuery, ByVal pItems() As FENRIZABaseClassItem) As IO.Stream
        Public Delegate Function GetPrinterDelegate(ByVal pPrinterType As String) As String
        Public Delegate Function ShowNextEventDelegate() As List(Of Integer)
        Public Delegate Function SelectFeeGroupDelegate(ByVal pList As List(Of cFeeGroup)) As cFeeGroup
        ''' <summary>
        ''' pIsOverage goes to the screen unchanged, and the choice comes back as a single Integer,
        ''' not as a fee object.
        ''' </summary>
        Public Delegate Function SelectFeeFromListDelegate(ByVal pFeeIDs As List(Of Integer), ByVal pIsOverage As Boolean) As Integer
        Public Delegate Function DisplayStampedImagesDelegate(ByVal pCaseDocket As cCaseDocket) As Boolean
        Public Delegate Function SelectDivisionDelegate(ByVal pCase As cCase) As Integer

        ''' <summary>
        ''' Each field stays Nothing until the main program calls its Set method. A later call
        ''' replaces the earlier delegate, and passing Nothing clears it again.
        ''' </summary>
        Private _CourtException As CourtExceptionDelegate
        Private _GetSignature As GetSignatureDelegate
        Private _ShowMessageBox As ShowMessageBoxDelegate
        Private _ShowValuePrompt As ShowValuePromptDelegate
        Private _ShowSearchPartyByCode As ShowSearchPartyByCodeDelegate
        Private _StreamFromReport As StreamFromReportDelegate
        Private _StreamFromReportAndAutoDocket As StreamFromReportAndAutoDocketDelegate
        Private _GetPrinter As GetPrinterDelegate
        Private _ShowNextEvent As ShowNextEventDelegate
        Private _SelectFeeGroup As SelectFeeGroupDelegate
        Private _SelectFeeFromList As SelectFeeFromListDelegate
        Private _DisplayStampedImages As DisplayStampedImagesDelegate
        Private _SelectDivision As SelectDivisionDelegate

        ''' <summary>
        ''' This is a plain assignment with no check and no event, so the new delegate is used from
        ''' the next time the field is read.
        ''' </summary>
        Public Sub SetCourtExceoptionDelegate(ByVal pDelegate As CourtExceptionDelegate)
            _CourtException = pDelegate
        End Sub

        Public Sub SetGetSignatureDelegate(ByVal pDelegate As GetSignatureDelegate)
            _GetSignature = pDelegate
        End Sub

        Public Sub SetShowMessageBoxDelegate(ByVal pDelegate As ShowMessageBoxDelegate)
            _ShowMessageBox = pDelegate
        End Sub

        Public Sub SetShowValuePromptDelegate(ByVal pDelegate As ShowValuePromptDelegate)
            _ShowValuePrompt = pDelegate
        End Sub

        Public Sub SetShowSearchPartyByCodeDelegate(ByVal pDelegate As ShowSearchPartyByCodeDelegate)
            _ShowSearchPartyByCode = pDelegate
        End Sub

        Public Sub SetStreamFromReportDelegate(ByVal pDelegate As StreamFromReportDelegate)
            _StreamFromReport = pDelegate
        End Sub

        Public Sub SetStreamFromReportAndAutoDocketDelegate(ByVal pDelegate As StreamFromReportAndAutoDocketDelegate)
            _StreamFromReportAndAutoDocket = pDelegate
        End Sub

        Public Sub SetGetPrinterDelegate(ByVal pDelegate As GetPrinterDelegate)
            _GetPrinter = pDelegate
        End Sub

        Public Sub SetShowNextEventDelegate(ByVal pDelegate As ShowNextEventDelegate)
            _ShowNextEvent = pDelegate
        End Sub

        Public Sub SetSelectFeeGroupDelegate(ByVal pDelegate As SelectFeeGroupDelegate)
            _SelectFeeGroup = pDelegate
        End Sub

        Public Sub SetSelectFeeFromListDelegate(ByVal pDelegate As SelectFeeFromListDelegate)
            _SelectFeeFromList = pDelegate
        End Sub

        Public Sub SetDisplayStampedImages(ByVal pDelegate As DisplayStampedImagesDelegate)
            _DisplayStampedImages = pDelegate
        End Sub

        Public Sub SetSelectDivision(ByVal pDelegate As SelectDivisionDelegate)
            _SelectDivision = pDelegate
        End Sub

        ''' <summary>Asks the user to sign (the program's signature pad); Nothing when the program gave no way to.</summary>
        Public Function GetSignature(ByVal pPrompt As String) As Drawing.Image
            ' Checking the field first turns a missing screen into a Nothing result instead of a
            ' NullReferenceException. Callers must therefore treat Nothing as no signature,
            ' whether it came from here or from the screen itself.
            Return If(_GetSignature Is Nothing, Nothing, _GetSignature(pPrompt))
        End Function

    End Class

End Namespace
