' FENRIZA.Shared: Windows Forms pieces (a date
' picker that can be empty, the MDI client helper), and FieldByName/GetFirstInArray for code
' in FENRIZA.* namespaces that writes [Shared].FieldByName (the same as FENRIZALib.Shared).
Imports System.Reflection
Imports System.Windows.Forms

Namespace FENRIZA.Shared

    ''' <summary>
    ''' Each member forwards unchanged to the member of the same name in FENRIZALib.Shared, so code
    ''' in FENRIZA.* namespaces reaches the same behaviour through this module.
    ''' </summary>
    Public Module SharedFunctions
        Public Property FieldByName(ByVal pObject As Object, ByVal pName As String) As Object
            Get
                Return Global.FENRIZALib.Shared.FieldByName(pObject, pName)
            End Get
            Set(ByVal value As Object)
                Global.FENRIZALib.Shared.FieldByName(pObject, pName) = value
            End Set
        End Property

        Public Function GetFirstInArray(ByVal pArray As IEnumerable) As Object
            Return Global.FENRIZALib.Shared.GetFirstInArray(pArray)
        End Function
    End Module

    ''' <summary>A DateTimePicker whose Value may be Nothing, shown as an empty box; Delete or Backspace empties it.</summary>
    Public Class NullableDateTimePicker
        Inherits DateTimePicker

        ''' <summary>
        ''' True while the box is shown empty; the base control still holds a date meanwhile, and
        ''' the Value getter hides it by returning Nothing.
        ''' </summary>
        Private _IsNull As Boolean
        ''' <summary>
        ''' The caller's format is kept here because while the box is empty the base format is
        ''' replaced by a blank custom format; ShowValue puts these back.
        ''' </summary>
        Private _Format As DateTimePickerFormat = DateTimePickerFormat.Long
        Private _CustomFormat As String

        Public Shadows Property Value As Object
            Get
                If _IsNull Then Return Nothing
                Return MyBase.Value
            End Get
            Set(ByVal value As Object)
                ' Nothing, DBNull and Date.MinValue all mean empty, shown as a custom format of
                ' one space; ValueChanged is raised only when the box turns empty, not again while
                ' it stays empty.
                If value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is Date AndAlso CDate(value) = Date.MinValue) Then
                    If Not _IsNull Then
                        _IsNull = True
                        MyBase.Format = DateTimePickerFormat.Custom
                        MyBase.CustomFormat = " "
                        OnValueChanged(EventArgs.Empty)
                    End If
                Else
                    Dim lDate As Date = CDate(value)
                    ' The date is clamped to MinDate and MaxDate before it reaches the base Value,
                    ' which rejects dates outside that range.
                    If lDate < MinDate Then lDate = MinDate
                    If lDate > MaxDate Then lDate = MaxDate
                    Dim lWasNull As Boolean = _IsNull
                    ' The format is restored before the date is set, so the new date is shown at
                    ' once.
                    ShowValue()
                    If MyBase.Value <> lDate Then
                        MyBase.Value = lDate
                    ElseIf lWasNull Then
                        OnValueChanged(EventArgs.Empty)
                    End If
                End If
            End Set
        End Property

        Public Shadows Property Format As DateTimePickerFormat
            Get
                Return _Format
            End Get
            Set(ByVal value As DateTimePickerFormat)
                _Format = value
                ' While empty, the blank format stays in place; ShowValue applies the stored
                ' format later.
                If Not _IsNull Then MyBase.Format = value
            End Set
        End Property

        Public Shadows Property CustomFormat As String
            Get
                Return _CustomFormat
            End Get
            Set(ByVal value As String)
                _CustomFormat = value
                If Not _IsNull Then MyBase.CustomFormat = value
            End Set
        End Property

        Private Sub ShowValue()
            _IsNull = False
            MyBase.CustomFormat = _CustomFormat
            MyBase.Format = _Format
        End Sub

        ''' <summary>
        ''' Opening and closing the calendar on an empty box shows the date the base control holds
        ''' and reports that as a change.
        ''' </summary>
        Protected Overrides Sub OnCloseUp(ByVal e As EventArgs)
            If _IsNull Then
                ShowValue()
                OnValueChanged(EventArgs.Empty)
            End If
            MyBase.OnCloseUp(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' Delete or Backspace empties the box, and the key is marked handled.
            If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back Then
                Value = Nothing
                e.Handled = True
            ElseIf _IsNull AndAlso (Char.IsDigit(ChrW(e.KeyValue)) OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then
                ShowValue()
            End If
            MyBase.OnKeyDown(e)
        End Sub
    End Class

End Namespace

Namespace FENRIZA.Shared.WinForms

    ''' <summary>Looks after the MDI client area of ParentForm: double buffering against flicker.</summary>
    Public Class MdiClientController
        Inherits System.ComponentModel.Component

        Private _ParentForm As Form
        Private _DoubleBuffer As Boolean
        ''' <summary>
        ''' Held WithEvents so that assigning it in Apply moves the Paint handler to that client.
        ''' </summary>
        Private WithEvents _Client As MdiClient

        ''' <summary>The MDI client area (the form's background behind its child windows) is painted.</summary>
        Public Event Paint As PaintEventHandler

        Public Property ParentForm As Form
            Get
                Return _ParentForm
            End Get
            Set(ByVal value As Form)
                _ParentForm = value
                ' Apply runs after either ParentForm or DoubleBuffer changes, so the two can be
                ' set in any order.
                Apply()
            End Set
        End Property

        Public Property DoubleBuffer As Boolean
            Get
                Return _DoubleBuffer
            End Get
            Set(ByVal value As Boolean)
                _DoubleBuffer = value
                Apply()
            End Set
        End Property

        ''' <summary>The border wanted around the client area (Windows Forms gives the MDI client no way to change it, so it is only kept).</summary>
        Public Property BorderStyle As BorderStyle = BorderStyle.Fixed3D

        Public Sub Refresh()
            MdiClient?.Invalidate()
        End Sub

        ''' <summary>The form's MDI client; Nothing when it is not an MDI container.</summary>
        Public ReadOnly Property MdiClient As MdiClient
            Get
                If _ParentForm Is Nothing Then Return Nothing
                ' A form that is an MDI container has an MdiClient among its controls; other forms
                ' have none, so this yields Nothing.
                Return _ParentForm.Controls.OfType(Of MdiClient).FirstOrDefault
            End Get
        End Property

        Private Sub Apply()
            Dim lClient As MdiClient = MdiClient
            ' With no form or no MDI client, nothing is applied, and the settings are kept until a
            ' later change finds one.
            If lClient Is Nothing Then Exit Sub
            _Client = lClient
            ' DoubleBuffered is a protected member of Control, so it is set through reflection.
            GetType(Control).GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(lClient, _DoubleBuffer, Nothing)
        End Sub

        Private Sub _Client_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles _Client.Paint
            ' The client's paint is passed on with this controller as the sender.
            RaiseEvent Paint(Me, e)
        End Sub
    End Class

End Namespace
