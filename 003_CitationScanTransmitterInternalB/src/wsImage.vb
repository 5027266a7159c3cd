' Wraps a remote SOAP service for document images and reports behind typed methods: reading a
' document's current or original image, reading it piecewise by offset and length along with its
' total size, saving and deleting images, testing whether one exists, and fetching or running
' reports as byte arrays. Each operation has three forms: a blocking call, a Begin/End pair, and
' event-based Async overloads that finish in a private handler raising a public Completed event.
' Only the blocking methods carry SOAP attributes. The other forms pass the same operation name to
' the base class, which finds the attributed method to build the request.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.IO
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' The binding name and namespace say which binding of the service this proxy speaks. Changing them
''' changes the XML namespace of every request and response element, so they must match what the
''' service expects. DebuggerStepThrough makes the debugger step over these members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="wsImageSoap", [Namespace]:="http://benchmark.cyvotra.com")>  _
Public Class wsImage
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Holds the completion delegate handed to InvokeAsync for GetCurrentImage. It stays Nothing
    ''' until the first GetCurrentImageAsync call, which creates it; later calls reuse the same
    ''' delegate. Every other OperationCompleted field below plays the same role for its own
    ''' operation.
    ''' </summary>
    Private GetCurrentImageOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetOriginalImageOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SaveImage_v2_2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteImageFileOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SaveImageOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SaveImageWithModeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteImageOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteImage2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private HasImageOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetImageChunkOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DataLengthOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetReportOperationCompleted As System.Threading.SendOrPostCallback
    
    Private RunReportOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InCourtRunReportOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' There is no parameterless constructor and no built-in endpoint, so callers must always
    ''' supply the service address. Every Invoke, BeginInvoke and InvokeAsync in this class posts to
    ''' whatever Url holds at the time of the call.
    ''' </summary>
    Public Sub New(ByVal url As String)
        MyBase.New
        ' Url is assigned after the base constructor has run, so the caller's address replaces any
        ' default the base set up.
        Me.Url = url
    End Sub
    
    ''' <summary>
    ''' These events are raised only for calls started through the Async overloads. Blocking calls
    ''' and Begin/End calls never raise them. Handlers run on whatever context InvokeAsync captured
    ''' when the call was started.
    ''' </summary>
    Public Event GetCurrentImageCompleted As GetCurrentImageCompletedEventHandler
    
    Public Event GetOriginalImageCompleted As GetOriginalImageCompletedEventHandler
    
    Public Event SaveImage_v2_2Completed As SaveImage_v2_2CompletedEventHandler
    
    Public Event DeleteImageFileCompleted As DeleteImageFileCompletedEventHandler
    
    Public Event SaveImageCompleted As SaveImageCompletedEventHandler
    
    Public Event SaveImageWithModeCompleted As SaveImageWithModeCompletedEventHandler
    
    Public Event DeleteImageCompleted As DeleteImageCompletedEventHandler
    
    Public Event DeleteImage2Completed As DeleteImage2CompletedEventHandler
    
    Public Event HasImageCompleted As HasImageCompletedEventHandler
    
    Public Event GetImageChunkCompleted As GetImageChunkCompletedEventHandler
    
    Public Event DataLengthCompleted As DataLengthCompletedEventHandler
    
    Public Event GetReportCompleted As GetReportCompletedEventHandler
    
    Public Event RunReportCompleted As RunReportCompletedEventHandler
    
    Public Event InCourtRunReportCompleted As InCourtRunReportCompletedEventHandler
    
    ''' <summary>
    ''' Document/literal wrapped style: the request is one element named after the operation, with a
    ''' child element per parameter named exactly as the parameter. Renaming a parameter therefore
    ''' changes the XML the service receives. The base64Binary return type carries the byte array as
    ''' base64 text.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/GetCurrentImage", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetCurrentImage(ByVal id As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' Invoke looks up the SOAP metadata by this method-name string, so it must match the name
        ' of this attributed method. The object array must list the arguments in the same order as
        ' the method's parameters.
        Dim results() As Object = Me.Invoke("GetCurrentImage", New Object() {id})
        ' The wrapped response holds a single return value at index 0. A SOAP fault or transport
        ' error is thrown by Invoke before this line. If the response carries no value, the cast
        ' yields Nothing.
        Return CType(results(0),Byte())
    End Function
    
    ''' <summary>
    ''' Returns at once without blocking. The callback fires when the response arrives, and
    ''' EndGetCurrentImage must then be called with the same IAsyncResult to get the bytes or the
    ''' error. No SOAP attribute is needed here because BeginInvoke resolves "GetCurrentImage" to
    ''' the attributed blocking method.
    ''' </summary>
    Public Function BeginGetCurrentImage(ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetCurrentImage", New Object() {id}, callback, asyncState)
    End Function
    
    Public Function EndGetCurrentImage(ByVal asyncResult As System.IAsyncResult) As Byte()
        ' EndInvoke blocks if the call has not yet finished, and it rethrows any fault or
        ' transport error captured during the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Byte())
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState. CancelAsync identifies a pending call by its userState, so
    ''' callers that want to cancel one specific call should use the other overload with their own
    ''' state object.
    ''' </summary>
    Public Overloads Sub GetCurrentImageAsync(ByVal id As Integer)
        Me.GetCurrentImageAsync(id, Nothing)
    End Sub
    
    Public Overloads Sub GetCurrentImageAsync(ByVal id As Integer, ByVal userState As Object)
        ' The delegate is created on first use and kept in the field, so repeated calls reuse one
        ' delegate instead of allocating a new one each time.
        If (Me.GetCurrentImageOperationCompleted Is Nothing) Then
            Me.GetCurrentImageOperationCompleted = AddressOf Me.OnGetCurrentImageOperationCompleted
        End If
        ' InvokeAsync returns immediately. When the call completes, the base posts the delegate,
        ' with an InvokeCompletedEventArgs, to the synchronization context that was current at
        ' this point, such as a UI thread.
        Me.InvokeAsync("GetCurrentImage", New Object() {id}, Me.GetCurrentImageOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the base class's completion arguments as Object and turns them into the typed
    ''' Completed event for this operation.
    ''' </summary>
    Private Sub OnGetCurrentImageOperationCompleted(ByVal arg As Object)
        ' GetCurrentImageCompletedEvent is the hidden backing field VB creates for the event. If
        ' no handler is attached, the result and any error are dropped without notice.
        If (Not (Me.GetCurrentImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged. A handler should
            ' check Error and Cancelled before reading the result, because Results holds nothing
            ' useful when the call failed or was cancelled.
            RaiseEvent GetCurrentImageCompleted(Me, New GetCurrentImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same call shape as GetCurrentImage, under its own SOAP action. The two operations differ
    ''' only in which of the document's images the service returns.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/GetOriginalImage", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetOriginalImage(ByVal id As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' A fault raised by the service reaches the caller here as an exception from Invoke, not
        ' as an empty array.
        Dim results() As Object = Me.Invoke("GetOriginalImage", New Object() {id})
        Return CType(results(0),Byte())
    End Function
    
    Public Function BeginGetOriginalImage(ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetOriginalImage", New Object() {id}, callback, asyncState)
    End Function
    
    Public Function EndGetOriginalImage(ByVal asyncResult As System.IAsyncResult) As Byte()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetOriginalImageAsync(ByVal id As Integer)
        Me.GetOriginalImageAsync(id, Nothing)
    End Sub
    
    Public Overloads Sub GetOriginalImageAsync(ByVal id As Integer, ByVal userState As Object)
        If (Me.GetOriginalImageOperationCompleted Is Nothing) Then
            Me.GetOriginalImageOperationCompleted = AddressOf Me.OnGetOriginalImageOperationCompleted
        End If
        Me.InvokeAsync("GetOriginalImage", New Object() {id}, Me.GetOriginalImageOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetOriginalImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetOriginalImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetOriginalImageCompleted(Me, New GetOriginalImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The request sends the document bytes as base64 together with an extension, a share and a
    ''' path, plus an overwriteReadOnly flag, all as named child elements. The whole file travels in
    ''' one request body, so its size grows with the image.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/SaveImage_v2_2", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SaveImage_v2_2(ByVal documentId As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal doc() As Byte, ByVal extension As String, ByVal documentShare As String, ByVal documentPath As String, ByVal overwriteReadOnly As Boolean) As Boolean
        ' The order of this array must follow the parameter list exactly. Swapping documentShare
        ' and documentPath would still compile, because both are strings, but the service would
        ' receive them swapped.
        Dim results() As Object = Me.Invoke("SaveImage_v2_2", New Object() {documentId, doc, extension, documentShare, documentPath, overwriteReadOnly})
        ' Under Option Strict Off, casting a missing value to Boolean gives False. An empty reply
        ' is therefore read the same as a refusal.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The arguments must mirror the blocking SaveImage_v2_2 in count and order, because
    ''' BeginInvoke serializes them against that method's signature.
    ''' </summary>
    Public Function BeginSaveImage_v2_2(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal documentShare As String, ByVal documentPath As String, ByVal overwriteReadOnly As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SaveImage_v2_2", New Object() {documentId, doc, extension, documentShare, documentPath, overwriteReadOnly}, callback, asyncState)
    End Function
    
    Public Function EndSaveImage_v2_2(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with Nothing as userState, so the call cannot be singled out
    ''' later by CancelAsync.
    ''' </summary>
    Public Overloads Sub SaveImage_v2_2Async(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal documentShare As String, ByVal documentPath As String, ByVal overwriteReadOnly As Boolean)
        Me.SaveImage_v2_2Async(documentId, doc, extension, documentShare, documentPath, overwriteReadOnly, Nothing)
    End Sub
    
    Public Overloads Sub SaveImage_v2_2Async(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal documentShare As String, ByVal documentPath As String, ByVal overwriteReadOnly As Boolean, ByVal userState As Object)
        If (Me.SaveImage_v2_2OperationCompleted Is Nothing) Then
            Me.SaveImage_v2_2OperationCompleted = AddressOf Me.OnSaveImage_v2_2OperationCompleted
        End If
        ' The doc array is placed in the argument array as a reference, so changing its contents
        ' before serialization finishes could change what is sent.
        Me.InvokeAsync("SaveImage_v2_2", New Object() {documentId, doc, extension, documentShare, documentPath, overwriteReadOnly}, Me.SaveImage_v2_2OperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises SaveImage_v2_2Completed only when a handler is attached. The Boolean outcome reaches
    ''' handlers inside the forwarded Results array.
    ''' </summary>
    Private Sub OnSaveImage_v2_2OperationCompleted(ByVal arg As Object)
        If (Not (Me.SaveImage_v2_2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SaveImage_v2_2Completed(Me, New SaveImage_v2_2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Identifies the target by file name rather than by document id, unlike DeleteImage and
    ''' DeleteImage2.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/DeleteImageFile", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteImageFile(ByVal imageFileName As String) As Boolean
        ' Nothing here checks or reshapes imageFileName. The string is sent exactly as given, and
        ' any meaning it has is decided by the service.
        Dim results() As Object = Me.Invoke("DeleteImageFile", New Object() {imageFileName})
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginDeleteImageFile(ByVal imageFileName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeleteImageFile", New Object() {imageFileName}, callback, asyncState)
    End Function
    
    Public Function EndDeleteImageFile(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub DeleteImageFileAsync(ByVal imageFileName As String)
        Me.DeleteImageFileAsync(imageFileName, Nothing)
    End Sub
    
    Public Overloads Sub DeleteImageFileAsync(ByVal imageFileName As String, ByVal userState As Object)
        If (Me.DeleteImageFileOperationCompleted Is Nothing) Then
            Me.DeleteImageFileOperationCompleted = AddressOf Me.OnDeleteImageFileOperationCompleted
        End If
        Me.InvokeAsync("DeleteImageFile", New Object() {imageFileName}, Me.DeleteImageFileOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteImageFileOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteImageFileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteImageFileCompleted(Me, New DeleteImageFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike SaveImage_v2_2, this form sends no share or path. It sends a currentImage flag
    ''' instead, which selects between the document's images.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/SaveImage", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SaveImage(ByVal documentId As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal doc() As Byte, ByVal extension As String, ByVal currentImage As Boolean, ByVal overwriteReadOnly As Boolean) As Boolean
        ' Five arguments in parameter order: id, bytes, extension, currentImage,
        ' overwriteReadOnly.
        Dim results() As Object = Me.Invoke("SaveImage", New Object() {documentId, doc, extension, currentImage, overwriteReadOnly})
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginSaveImage(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal currentImage As Boolean, ByVal overwriteReadOnly As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SaveImage", New Object() {documentId, doc, extension, currentImage, overwriteReadOnly}, callback, asyncState)
    End Function
    
    Public Function EndSaveImage(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub SaveImageAsync(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal currentImage As Boolean, ByVal overwriteReadOnly As Boolean)
        Me.SaveImageAsync(documentId, doc, extension, currentImage, overwriteReadOnly, Nothing)
    End Sub
    
    Public Overloads Sub SaveImageAsync(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal currentImage As Boolean, ByVal overwriteReadOnly As Boolean, ByVal userState As Object)
        If (Me.SaveImageOperationCompleted Is Nothing) Then
            Me.SaveImageOperationCompleted = AddressOf Me.OnSaveImageOperationCompleted
        End If
        Me.InvokeAsync("SaveImage", New Object() {documentId, doc, extension, currentImage, overwriteReadOnly}, Me.SaveImageOperationCompleted, userState)
    End Sub
    
    Private Sub OnSaveImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.SaveImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SaveImageCompleted(Me, New SaveImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Adds a System.IO.FileMode to the SaveImage arguments. XmlSerializer writes an enum as its
    ''' member name, so the service must understand the same member names.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/SaveImageWithMode", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SaveImageWithMode(ByVal documentId As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal doc() As Byte, ByVal extension As String, ByVal currentImage As Boolean, ByVal overwriteReadOnly As Boolean, ByVal mode As FileMode) As Boolean
        ' mode goes last, matching its position in the method's parameter list.
        Dim results() As Object = Me.Invoke("SaveImageWithMode", New Object() {documentId, doc, extension, currentImage, overwriteReadOnly, mode})
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginSaveImageWithMode(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal currentImage As Boolean, ByVal overwriteReadOnly As Boolean, ByVal mode As FileMode, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SaveImageWithMode", New Object() {documentId, doc, extension, currentImage, overwriteReadOnly, mode}, callback, asyncState)
    End Function
    
    Public Function EndSaveImageWithMode(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub SaveImageWithModeAsync(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal currentImage As Boolean, ByVal overwriteReadOnly As Boolean, ByVal mode As FileMode)
        Me.SaveImageWithModeAsync(documentId, doc, extension, currentImage, overwriteReadOnly, mode, Nothing)
    End Sub
    
    Public Overloads Sub SaveImageWithModeAsync(ByVal documentId As Integer, ByVal doc() As Byte, ByVal extension As String, ByVal currentImage As Boolean, ByVal overwriteReadOnly As Boolean, ByVal mode As FileMode, ByVal userState As Object)
        If (Me.SaveImageWithModeOperationCompleted Is Nothing) Then
            Me.SaveImageWithModeOperationCompleted = AddressOf Me.OnSaveImageWithModeOperationCompleted
        End If
        ' Uses its own callback field, so completions of SaveImageWithMode never raise
        ' SaveImageCompleted, and the reverse also holds.
        Me.InvokeAsync("SaveImageWithMode", New Object() {documentId, doc, extension, currentImage, overwriteReadOnly, mode}, Me.SaveImageWithModeOperationCompleted, userState)
    End Sub
    
    Private Sub OnSaveImageWithModeOperationCompleted(ByVal arg As Object)
        If (Not (Me.SaveImageWithModeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SaveImageWithModeCompleted(Me, New SaveImageWithModeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only the document id. DeleteImage2 adds a currentImage flag for choosing which image
    ''' to delete.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/DeleteImage", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteImage(ByVal documentId As Integer) As Boolean
        Dim results() As Object = Me.Invoke("DeleteImage", New Object() {documentId})
        ' A missing return value casts to False, the same value as an unsuccessful delete, so a
        ' caller cannot tell the two apart from the result alone.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginDeleteImage(ByVal documentId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeleteImage", New Object() {documentId}, callback, asyncState)
    End Function
    
    Public Function EndDeleteImage(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub DeleteImageAsync(ByVal documentId As Integer)
        Me.DeleteImageAsync(documentId, Nothing)
    End Sub
    
    Public Overloads Sub DeleteImageAsync(ByVal documentId As Integer, ByVal userState As Object)
        If (Me.DeleteImageOperationCompleted Is Nothing) Then
            Me.DeleteImageOperationCompleted = AddressOf Me.OnDeleteImageOperationCompleted
        End If
        Me.InvokeAsync("DeleteImage", New Object() {documentId}, Me.DeleteImageOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteImageCompleted(Me, New DeleteImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A separate SOAP action, not an overload of DeleteImage: SOAP operations here are told apart
    ''' by name, so the extra parameter needs its own method name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/DeleteImage2", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteImage2(ByVal documentId As Integer, ByVal currentImage As Boolean) As Boolean
        ' Sends documentId then currentImage, matching the wrapper element order the method
        ' signature defines.
        Dim results() As Object = Me.Invoke("DeleteImage2", New Object() {documentId, currentImage})
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginDeleteImage2(ByVal documentId As Integer, ByVal currentImage As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeleteImage2", New Object() {documentId, currentImage}, callback, asyncState)
    End Function
    
    Public Function EndDeleteImage2(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub DeleteImage2Async(ByVal documentId As Integer, ByVal currentImage As Boolean)
        Me.DeleteImage2Async(documentId, currentImage, Nothing)
    End Sub
    
    Public Overloads Sub DeleteImage2Async(ByVal documentId As Integer, ByVal currentImage As Boolean, ByVal userState As Object)
        If (Me.DeleteImage2OperationCompleted Is Nothing) Then
            Me.DeleteImage2OperationCompleted = AddressOf Me.OnDeleteImage2OperationCompleted
        End If
        Me.InvokeAsync("DeleteImage2", New Object() {documentId, currentImage}, Me.DeleteImage2OperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteImage2OperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteImage2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteImage2Completed(Me, New DeleteImage2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The original flag picks which image of the document is tested. The Boolean result is read
    ''' from the single response value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/HasImage", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HasImage(ByVal documentId As Integer, ByVal original As Boolean) As Boolean
        Dim results() As Object = Me.Invoke("HasImage", New Object() {documentId, original})
        ' A reply with no value becomes False under the lenient cast, which looks the same as "no
        ' image".
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginHasImage(ByVal documentId As Integer, ByVal original As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("HasImage", New Object() {documentId, original}, callback, asyncState)
    End Function
    
    Public Function EndHasImage(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub HasImageAsync(ByVal documentId As Integer, ByVal original As Boolean)
        Me.HasImageAsync(documentId, original, Nothing)
    End Sub
    
    Public Overloads Sub HasImageAsync(ByVal documentId As Integer, ByVal original As Boolean, ByVal userState As Object)
        If (Me.HasImageOperationCompleted Is Nothing) Then
            Me.HasImageOperationCompleted = AddressOf Me.OnHasImageOperationCompleted
        End If
        Me.InvokeAsync("HasImage", New Object() {documentId, original}, Me.HasImageOperationCompleted, userState)
    End Sub
    
    Private Sub OnHasImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.HasImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent HasImageCompleted(Me, New HasImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reads part of an image: offset is a Long so positions past the Int32 range can be expressed,
    ''' while length is an Integer. Paired with DataLength, a caller can page through an image. A
    ''' size of 2,500,000 read in lengths of 1,000,000 takes offsets 0, 1,000,000 and 2,000,000,
    ''' with 500,000 bytes left for the last request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/GetImageChunk", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetImageChunk(ByVal id As Integer, ByVal original As Boolean, ByVal offset As Long, ByVal length As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' Sends four arguments: id, original, offset, length. The offset is serialized as a 64-bit
        ' integer element.
        Dim results() As Object = Me.Invoke("GetImageChunk", New Object() {id, original, offset, length})
        Return CType(results(0),Byte())
    End Function
    
    Public Function BeginGetImageChunk(ByVal id As Integer, ByVal original As Boolean, ByVal offset As Long, ByVal length As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetImageChunk", New Object() {id, original, offset, length}, callback, asyncState)
    End Function
    
    Public Function EndGetImageChunk(ByVal asyncResult As System.IAsyncResult) As Byte()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The asynchronous end returns the same byte array the blocking form would, or rethrows
        ' the captured error.
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetImageChunkAsync(ByVal id As Integer, ByVal original As Boolean, ByVal offset As Long, ByVal length As Integer)
        Me.GetImageChunkAsync(id, original, offset, length, Nothing)
    End Sub
    
    Public Overloads Sub GetImageChunkAsync(ByVal id As Integer, ByVal original As Boolean, ByVal offset As Long, ByVal length As Integer, ByVal userState As Object)
        If (Me.GetImageChunkOperationCompleted Is Nothing) Then
            Me.GetImageChunkOperationCompleted = AddressOf Me.OnGetImageChunkOperationCompleted
        End If
        Me.InvokeAsync("GetImageChunk", New Object() {id, original, offset, length}, Me.GetImageChunkOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetImageChunkOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetImageChunkCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetImageChunkCompleted(Me, New GetImageChunkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the byte size of the chosen image as a Long, the value GetImageChunk offsets are
    ''' measured against.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/DataLength", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DataLength(ByVal documentId As Integer, ByVal original As Boolean) As Long
        Dim results() As Object = Me.Invoke("DataLength", New Object() {documentId, original})
        ' A missing value casts to 0, so a zero length may mean either an empty image or an empty
        ' reply.
        Return CType(results(0),Long)
    End Function
    
    Public Function BeginDataLength(ByVal documentId As Integer, ByVal original As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DataLength", New Object() {documentId, original}, callback, asyncState)
    End Function
    
    Public Function EndDataLength(ByVal asyncResult As System.IAsyncResult) As Long
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same cast as the blocking form, applied to the value EndInvoke captured.
        Return CType(results(0),Long)
    End Function
    
    Public Overloads Sub DataLengthAsync(ByVal documentId As Integer, ByVal original As Boolean)
        Me.DataLengthAsync(documentId, original, Nothing)
    End Sub
    
    Public Overloads Sub DataLengthAsync(ByVal documentId As Integer, ByVal original As Boolean, ByVal userState As Object)
        If (Me.DataLengthOperationCompleted Is Nothing) Then
            Me.DataLengthOperationCompleted = AddressOf Me.OnDataLengthOperationCompleted
        End If
        Me.InvokeAsync("DataLength", New Object() {documentId, original}, Me.DataLengthOperationCompleted, userState)
    End Sub
    
    Private Sub OnDataLengthOperationCompleted(ByVal arg As Object)
        If (Not (Me.DataLengthCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DataLengthCompleted(Me, New DataLengthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Fetches a report's bytes by a path string. Unlike RunReport, it takes no format or
    ''' parameters.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/GetReport", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetReport(ByVal reportPath As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' reportPath is forwarded unchanged, and the service alone decides what it refers to.
        Dim results() As Object = Me.Invoke("GetReport", New Object() {reportPath})
        Return CType(results(0),Byte())
    End Function
    
    Public Function BeginGetReport(ByVal reportPath As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetReport", New Object() {reportPath}, callback, asyncState)
    End Function
    
    Public Function EndGetReport(ByVal asyncResult As System.IAsyncResult) As Byte()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub GetReportAsync(ByVal reportPath As String)
        Me.GetReportAsync(reportPath, Nothing)
    End Sub
    
    Public Overloads Sub GetReportAsync(ByVal reportPath As String, ByVal userState As Object)
        If (Me.GetReportOperationCompleted Is Nothing) Then
            Me.GetReportOperationCompleted = AddressOf Me.OnGetReportOperationCompleted
        End If
        Me.InvokeAsync("GetReport", New Object() {reportPath}, Me.GetReportOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetReportOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetReportCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetReportCompleted(Me, New GetReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The format parameter is an export-format enum from the reporting library, serialized by
    ''' member name. The param array is sent as a sequence of string elements, in array order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/RunReport", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function RunReport(ByVal queryKey As String, ByVal format As CrystalDecisions.Shared.ExportFormatType, ByVal param() As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' queryKey, format and param must stay in this order. The param array is passed by
        ' reference, so its elements are read when the request is serialized.
        Dim results() As Object = Me.Invoke("RunReport", New Object() {queryKey, format, param})
        Return CType(results(0),Byte())
    End Function
    
    Public Function BeginRunReport(ByVal queryKey As String, ByVal format As CrystalDecisions.Shared.ExportFormatType, ByVal param() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("RunReport", New Object() {queryKey, format, param}, callback, asyncState)
    End Function
    
    Public Function EndRunReport(ByVal asyncResult As System.IAsyncResult) As Byte()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub RunReportAsync(ByVal queryKey As String, ByVal format As CrystalDecisions.Shared.ExportFormatType, ByVal param() As String)
        Me.RunReportAsync(queryKey, format, param, Nothing)
    End Sub
    
    Public Overloads Sub RunReportAsync(ByVal queryKey As String, ByVal format As CrystalDecisions.Shared.ExportFormatType, ByVal param() As String, ByVal userState As Object)
        If (Me.RunReportOperationCompleted Is Nothing) Then
            Me.RunReportOperationCompleted = AddressOf Me.OnRunReportOperationCompleted
        End If
        ' Each pending report call that needs to be cancelled on its own should be started with
        ' its own userState.
        Me.InvokeAsync("RunReport", New Object() {queryKey, format, param}, Me.RunReportOperationCompleted, userState)
    End Sub
    
    Private Sub OnRunReportOperationCompleted(ByVal arg As Object)
        If (Not (Me.RunReportCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RunReportCompleted(Me, New RunReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Runs a report chosen by two integer ids and returns the rendered output as bytes. No format
    ''' argument is sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://benchmark.cyvotra.com/InCourtRunReport", RequestNamespace:="http://benchmark.cyvotra.com", ResponseNamespace:="http://benchmark.cyvotra.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function InCourtRunReport(ByVal queryId As Integer, ByVal querySaveHeaderId As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' queryId comes first and querySaveHeaderId second. Both are Integers, so swapping them
        ' would compile but send the wrong values.
        Dim results() As Object = Me.Invoke("InCourtRunReport", New Object() {queryId, querySaveHeaderId})
        Return CType(results(0),Byte())
    End Function
    
    Public Function BeginInCourtRunReport(ByVal queryId As Integer, ByVal querySaveHeaderId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("InCourtRunReport", New Object() {queryId, querySaveHeaderId}, callback, asyncState)
    End Function
    
    Public Function EndInCourtRunReport(ByVal asyncResult As System.IAsyncResult) As Byte()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub InCourtRunReportAsync(ByVal queryId As Integer, ByVal querySaveHeaderId As Integer)
        Me.InCourtRunReportAsync(queryId, querySaveHeaderId, Nothing)
    End Sub
    
    Public Overloads Sub InCourtRunReportAsync(ByVal queryId As Integer, ByVal querySaveHeaderId As Integer, ByVal userState As Object)
        ' Same lazy, one-time creation of the completion delegate as the other Async overloads.
        If (Me.InCourtRunReportOperationCompleted Is Nothing) Then
            Me.InCourtRunReportOperationCompleted = AddressOf Me.OnInCourtRunReportOperationCompleted
        End If
        Me.InvokeAsync("InCourtRunReport", New Object() {queryId, querySaveHeaderId}, Me.InCourtRunReportOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The final handler follows the same pattern: nothing is raised when no handler is attached,
    ''' and errors are forwarded, not thrown.
    ''' </summary>
    Private Sub OnInCourtRunReportOperationCompleted(ByVal arg As Object)
        If (Not (Me.InCourtRunReportCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent InCourtRunReportCompleted(Me, New InCourtRunReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows republishes the base CancelAsync as a public method. It cancels the pending
    ''' InvokeAsync call registered under the given userState, and that call's Completed event then
    ''' reports Cancelled. Calls started with Begin or the blocking methods are not tracked by
    ''' userState, so this cannot reach them.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
End Class
