' Binds a Date to a TextBox or Label, formatting it with a format string and, for a TextBox,
' parsing the typed text back when the box is validated. It implements IBindableComponent and
' INotifyPropertyChanged so that DateValue can take part in WinForms data binding with this
' component as the bound object. Valid input sets DateValue, which raises PropertyChanged and
' rewrites the control's text in the format. Invalid input restores the previous text, flashes the
' box yellow through a ChangeBackColorBackgroundWorker registered with CourtGlobals.Globals, and
' cancels validation.
Imports System.ComponentModel
Public Class FENRIZA_Date_String_Converter
  Inherits System.ComponentModel.Component
  Implements INotifyPropertyChanged, System.Windows.Forms.IBindableComponent

  ''' <summary>
  ''' The format defaults to MM/dd/yyyy; a Label target only displays the value, since only a
  ''' TextBox gets the Validating handler.
  ''' </summary>
  Sub New(ByVal controlToConvert As System.Windows.Forms.Control, Optional ByVal pformatString As String = "MM/dd/yyyy")
    MyBindControl = controlToConvert
    FormatString = pformatString
    SetEventHandlers()
  End Sub

  Private Sub SetEventHandlers()
    If TypeOf MyBindControl Is System.Windows.Forms.TextBox Then
      AddHandler CType(MyBindControl, System.Windows.Forms.TextBox).Validating, AddressOf Me.HandleValidating
    End If
  End Sub

  Private Sub HandleValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
    Dim d As Date = Date.MinValue
    ' An empty box clears the value to Date.MinValue, which GetText renders as an empty string, so
    ' the box stays blank.
    If MyBox.Text = String.Empty Then
      DateValue = Date.MinValue
    Else
      ' TryParse uses the current culture, so any form it accepts is rewritten in FormatString
      ' when the setter updates the text.
      If Date.TryParse(MyBox.Text, d) Then
        DateValue = d
      Else
        MyBox.Text = GetText()
        Dim worker As ChangeBackColorBackgroundWorker = New ChangeBackColorBackgroundWorker(MyBox)
        CourtGlobals.Globals.AddWorker(worker)
        worker.RunWorkerAsync()
        ' Cancelling keeps focus in the box until it holds a parsable date or is emptied.
        e.Cancel = True
      End If
    End If
  End Sub

  Private Property FormatString As String

  Private Property MyBindControl As Windows.Forms.Control
  Private ReadOnly Property MyBox As Windows.Forms.TextBox
    Get
      Return TryCast(MyBindControl, Windows.Forms.TextBox)
    End Get
  End Property
  Private ReadOnly Property MyLabel As Windows.Forms.Label
    Get
      Return TryCast(MyBindControl, Windows.Forms.Label)
    End Get
  End Property

  Public Property DateValue() As Date
    Get
      Return _dateValue
    End Get
    Set(ByVal value As Date)
      ' PropertyChanged fires before the control text is rewritten, so binding listeners see the
      ' new value first.
      _dateValue = value
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DateValue"))
      SetControl()
    End Set
  End Property

  Private Sub SetControl()
    Dim s As String = GetText()
    If TypeOf MyBindControl Is System.Windows.Forms.TextBox Then
      CType(MyBindControl, System.Windows.Forms.TextBox).Text = s
    ElseIf TypeOf MyBindControl Is System.Windows.Forms.Label Then
      CType(MyBindControl, System.Windows.Forms.Label).Text = s
    End If
  End Sub

  Private Function GetText() As String
    Dim returnString As String = String.Empty
    ' Both bounds are exclusive, so Date.MinValue and Date.MaxValue render as empty text and any
    ' other value is formatted with FormatString.
    If DateValue > Date.MinValue AndAlso _
        DateValue < Date.MaxValue Then
      returnString = DateValue.ToString(FormatString)
    End If
    Return returnString
  End Function

  Private _dateValue As Date
  Private _bindingContext As Windows.Forms.BindingContext
  Private _dataBindings As Windows.Forms.ControlBindingsCollection

  Public Shadows Sub Dispose()
    If Not MyBox Is Nothing Then
      RemoveHandler CType(MyBindControl, System.Windows.Forms.TextBox).Validating, AddressOf Me.HandleValidating
    End If
    Me.Site = Nothing
    Me.BindingContext = Nothing
    MyBindControl = Nothing
    Me.DataBindings.Clear()   'so event handlers are removed
    _dataBindings = Nothing
  End Sub

  Public Property BindingContext As Windows.Forms.BindingContext Implements Windows.Forms.IBindableComponent.BindingContext
    Get
      ' Created lazily, so a binding always finds a context even when none was assigned.
      If _bindingContext Is Nothing Then
        _bindingContext = New Windows.Forms.BindingContext()
      End If
      Return _bindingContext
    End Get
    Set(value As Windows.Forms.BindingContext)
      _bindingContext = value
    End Set
  End Property

  Public ReadOnly Property DataBindings As Windows.Forms.ControlBindingsCollection Implements Windows.Forms.IBindableComponent.DataBindings
    Get
      If _dataBindings Is Nothing Then
        _dataBindings = New Windows.Forms.ControlBindingsCollection(Me)
      End If
      Return _dataBindings
    End Get
  End Property

  Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

End Class
