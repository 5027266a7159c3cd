' Connects a case process action object to the control's date converters and text boxes through
' two-way WinForms data binding, and declares a bindable component that can act as a binding
' target outside any control. CreateBindings first calls ClearBindings, then adds one binding per
' field and reads the current value into each target. When the control is disposed, ClearBindings
' runs before DeconstructConverters, so the bindings are removed while the converters still exist.
' The converter class creates its binding context and bindings collection the first time they are
' read, and it empties that collection when it is disposed.
Imports System.ComponentModel
Imports FENRIZA.Common
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Courts.BusinessModels

Partial Public Class ucProcessAction_Touch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Because results is passed ByRef, a handler can supply or replace the list the caller
    ''' receives.
    ''' </summary>
    Public Delegate Sub ShowCaseSearchEventHandler(partyID As Integer, ByRef results As List(Of Integer))

    ''' <summary>
    ''' Values start at zero and run in order, so each name can serve as a zero-based index.
    ''' </summary>
    Private Enum eCaseCol As Integer
        CaseNumber = 0
        DefendantName = 1
    End Enum

    Private Enum eChargeCol As Integer
        CaseChargeID = 0
        CaseNumber = 1
        Related = 2
        ChargeCount = 3
        Statute = 4
        Description = 5
        BondAmount = 6
        ReleaseOptions = 7
        ExtraditionRadius = 8
    End Enum

    ''' <summary>
    ''' Passing Nothing leaves every target unbound, because the clear runs before the null check.
    ''' </summary>
    Private Sub CreateBindings(cpa As cCaseProcessAction)
        ' Clearing first keeps repeated calls from adding a second binding to the same property,
        ' which ControlBindingsCollection.Add rejects.
        ClearBindings()
        If cpa Is Nothing Then Exit Sub

        Dim bind As Binding = Nothing
        ' OnPropertyChanged writes each change back to cpa at once, and the nullValue "" shows a
        ' missing value as empty text.
        bind = New Binding("DateValue", cpa, "OrderDate", True, DataSourceUpdateMode.OnPropertyChanged, "", "MM/dd/yyyy")
        Me.OrderDateConverter.DataBindings.Add(bind)
        ' ReadValue pushes the current source value into the target now instead of waiting for the
        ' first binding refresh.
        bind.ReadValue()

        bind = New Binding("DateValue", cpa, "IssueDate", True, DataSourceUpdateMode.OnPropertyChanged, "", "MM/dd/yyyy")
        Me.IssueDateConverter.DataBindings.Add(bind)
        bind.ReadValue()

        bind = New Binding("DateValue", cpa, "ExecuteDate", True, DataSourceUpdateMode.OnPropertyChanged, "", "MM/dd/yyyy")
        Me.ExecuteDateConverter.DataBindings.Add(bind)
        bind.ReadValue()

        bind = New Binding("Text", cpa, "WarrantNumber", True, DataSourceUpdateMode.OnPropertyChanged, "", "")
        Me.txtWarrantNumber.DataBindings.Add(bind)
        bind.ReadValue()

        bind = New Binding("Text", cpa, "IssuanceNotes", True, DataSourceUpdateMode.OnPropertyChanged, "", "")
        Me.txtIssuanceNotes.DataBindings.Add(bind)
        bind.ReadValue()

        ' The "N" format shows the amount with group separators and two decimals, so 1500 appears
        ' as "1,500.00" under en-US culture.
        bind = New Binding("Text", cpa, "SetBondAmount", True, DataSourceUpdateMode.OnPropertyChanged, "", "N")
        Me.txtSetBondAmount.DataBindings.Add(bind)
        bind.ReadValue()

        bind = New Binding("Text", cpa, "ProcessActionReasonCode", True, DataSourceUpdateMode.OnPropertyChanged, "", "")
        Me.txtProcessActionReasonCode.DataBindings.Add(bind)
        bind.ReadValue()

        bind = Nothing
    End Sub

    Private Sub ClearBindings()
        ' Only the first converter is checked, and when it is Nothing none of the targets are
        ' cleared.
        If Me.OrderDateConverter Is Nothing Then Exit Sub

        Me.OrderDateConverter.DataBindings.Clear()
        Me.IssueDateConverter.DataBindings.Clear()
        Me.ExecuteDateConverter.DataBindings.Clear()
        Me.txtWarrantNumber.DataBindings.Clear()
        Me.txtIssuanceNotes.DataBindings.Clear()
        Me.txtSetBondAmount.DataBindings.Clear()
        Me.txtProcessActionReasonCode.DataBindings.Clear()
    End Sub

    Private Sub ucProcessAction_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ClearBindings()
        DeconstructConverters()
    End Sub
End Class

Public Class FENRIZA_Translation_Converter
    Inherits Component
    Implements INotifyPropertyChanged
    Implements IBindableComponent

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The constructor only stores the control and the two field names, and nothing is bound at
    ''' this point.
    ''' </summary>
    Public Sub New(ByVal controlToBind As Control, ByVal pValueFieldName As String, ByVal pDisplayFieldName As String)
        MyBindControl = controlToBind
        ValueFieldName = pValueFieldName
        DisplayFieldName = pDisplayFieldName
    End Sub

    Private Property MyBindControl As Control = Nothing
    Private Property ValueFieldName As String = String.Empty
    Private Property DisplayFieldName As String = String.Empty
    Private Property _value As Object = Nothing
    Public Property Value As Object
        Get

        End Get
        Set(value As Object)

        End Set
    End Property

    Private _bindingContext As BindingContext

    Public Property BindingContext As BindingContext Implements IBindableComponent.BindingContext
        Get
            ' The context is created the first time it is read, so callers always get an instance
            ' unless they set it to Nothing and read it in between.
            If _bindingContext Is Nothing Then _bindingContext = New BindingContext()
            Return _bindingContext
        End Get
        Set(value As BindingContext)
            _bindingContext = value
        End Set
    End Property

    Private _dataBindings As ControlBindingsCollection
    Public ReadOnly Property DataBindings As ControlBindingsCollection Implements IBindableComponent.DataBindings
        Get

            ' The collection is owned by this component, which lets it act as a binding target
            ' even though it is not a control.
            If _dataBindings Is Nothing Then _dataBindings = New ControlBindingsCollection(Me)
            Return _dataBindings
        End Get
    End Property

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' free other state (managed objects).
                If _dataBindings IsNot Nothing Then _dataBindings.Clear()
            End If
            MyBase.Dispose(disposing)

            ' free your own state (unmanaged objects).
            ' set large fields to null.
        End If
        ' The flag is set after the first pass, so later calls skip the cleanup and the base
        ' Dispose.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' The finalizer is suppressed because managed cleanup has already run through
        ' Dispose(True).
        GC.SuppressFinalize(Me)
    End Sub

End Class
