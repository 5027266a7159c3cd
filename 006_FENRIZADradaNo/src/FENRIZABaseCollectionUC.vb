' Base user control that binds to an IPTGBaseClassCollection, re-raises that collection's item and
' child events, and drives load, save and read-only state for the single-item controls nested
' inside it. Assigning ClassObject, directly or through the public constructor, wires the
' collection's events and the Load handler. On Load the control copies the parent FENRIZAForm's
' read-only flag and then repopulates every nested FENRIZABaseSingleUC through a depth-first walk;
' Save walks the same tree and adds up each Save result. Read-only changes flow from the form's
' ReadOnlyChanged through the ReadOnly property into SetControlReadOnly. Dispose and
' RemoveHandlers detach the collection and form subscriptions made here.
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.SharedRemoting.Attributes

<Description("Base Control Class that all collection user controls should be based off of")> _
Public Class FENRIZABaseCollectionUC : Inherits FENRIZAUserControl
#Region "Events"
    <Description("Inidicates that an item was added to the Base Item Class for this Collection User control")> _
    Public Event ItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
    <Description("Inidicates an item was removed from the collection control ")> _
    Public Event ItemRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs)
    <Description("Fired when an item in the collection changes")> _
    Public Event BaseItemChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
    <Description("Fired when a child of and item in the collection changes")> _
    Public Event BaseItemChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
    <Description("Fired when a child of an item in the collection is added")> _
    Public Event BaseItemChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
    <Description("Fired when a child of an item in the collection is removed")> _
    Public Event BaseItemChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs)
    <Description("Handles Parent Key Down")> _
    Public Event ParentKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    ''' <summary>
    ''' Raised at the end of the Load handler, after LoadControl has repopulated the nested
    ''' controls, with the Load event's own sender and args.
    ''' </summary>
    Public Event ClassLoadComplete(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised once for every control that SetControlReadOnly visits; a handler may set Cancel to
    ''' leave that control untouched, or change ReadOnly to override the value applied to that
    ''' control alone.
    ''' </summary>
    Public Event ReadOnlyBeingSet(ByVal sender As Object, ByVal e As ReadOnlyBeingSetEventArgs)
#End Region
#Region "Declares"
    ''' <summary>
    ''' Declared WithEvents, so the Handles-clause handlers below (ChildAdded, ChildChanged,
    ''' ChildRemoved, ItemAdded, ItemRemoved) attach and detach whenever this field is assigned, on
    ''' top of the AddHandler calls in the ClassObject setter.
    ''' </summary>
    Protected WithEvents _ClassObject As IPTGBaseClassCollection
    ''' <summary>
    ''' The default is one of the two placeholder types that ClassName reports as "(Please Set
    ''' ClassType First)".
    ''' </summary>
    Protected _ClassType As Type = GetType(IPTGBaseClassCollection)

    Private _ClassAssigner As FENRIZAClassAssigner = Nothing      ' Indicates that ClassAssigner Links to this class
    Private _CurrentClassObject As FENRIZABaseClassItem = Nothing         ' Holds the current User Control class item
#End Region
#Region "Constructors"
    ''' <summary>
    ''' Callable only from inside this class; outside code must use the constructor that takes a
    ''' collection, so that the ClassObject setter does the event wiring.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal pcClassObject As IPTGBaseClassCollection)
        MyBase.New()
        Me.ClassObject = pcClassObject
    End Sub
#End Region
#Region "Properties"
    <Category("FENRIZA")> _
    <Description("Get or set the associated FENRIZA Collection Class Value")> _
    Public Overridable Property ClassObject() As IPTGBaseClassCollection
        Get
            Return _ClassObject
        End Get
        Set(ByVal value As IPTGBaseClassCollection)
            ' Handlers come off the old collection only when it is being replaced by a different
            ' object; assigning the same object again skips this.
            If _ClassObject IsNot Nothing AndAlso _ClassObject IsNot value Then
                RemoveHandler _ClassObject.BaseItemChanged, AddressOf _ClassObject_BaseItemChanged
                RemoveHandler _ClassObject.ItemAdded, AddressOf _ClassObject_ItemAdded
                RemoveHandler _ClassObject.ItemRemoved, AddressOf _ClassObject_ItemRemoved
            End If
            _ClassObject = value
            If _ClassObject IsNot Nothing Then
                ' Each subscription is removed before it is added, so repeated assignments of the
                ' same object leave at most one AddHandler subscription per event.
                RemoveHandler _ClassObject.BaseItemChanged, AddressOf _ClassObject_BaseItemChanged
                AddHandler _ClassObject.BaseItemChanged, AddressOf _ClassObject_BaseItemChanged

                RemoveHandler _ClassObject.ItemAdded, AddressOf _ClassObject_ItemAdded
                AddHandler _ClassObject.ItemAdded, AddressOf _ClassObject_ItemAdded

                RemoveHandler _ClassObject.ItemRemoved, AddressOf _ClassObject_ItemRemoved
                AddHandler _ClassObject.ItemRemoved, AddressOf _ClassObject_ItemRemoved

                ' The Load handler is attached only once a non-Nothing collection is assigned;
                ' without one, the control never syncs read-only state or repopulates on Load.
                RemoveHandler Load, AddressOf FENRIZABaseCollectionUC_Load
                AddHandler Load, AddressOf FENRIZABaseCollectionUC_Load
            End If
        End Set
    End Property

    <Editor(GetType(CollectionItemTypeSelector), GetType(System.Drawing.Design.UITypeEditor))> _
    <Description("Gets/Sets the Single Item Class System Type (must be FENRIZABaseItem Derived)")> _
    <Category("FENRIZA")> _
    Public Overridable Property ClassType() As Type
        Get
            Return _ClassType
        End Get
        Set(ByVal value As Type)
            _ClassType = value
        End Set
    End Property

    <Category("FENRIZA")> _
    <Description("Returns the Class name for this control as a String")> _
    Public Overridable ReadOnly Property ClassName() As String
        Get
            If _ClassType IsNot Nothing Then
                ' Example: with ClassType left at its default of IPTGBaseClassCollection this
                ' returns the prompt string; with an item type carrying FENRIZATableInfo it
                ' returns that attribute's GetSingleName().
                If _ClassType Is GetType(FENRIZABaseClassItem) OrElse _ClassType Is GetType(IPTGBaseClassCollection) Then
                    Return "(Please Set ClassType First)"
                Else
                    ' ClassType must carry a FENRIZATableInfo attribute, its own or inherited;
                    ' with none, indexing the empty attribute array throws.
                    Return DirectCast(_ClassType.GetCustomAttributes(GetType(FENRIZATableInfo), True)(0), FENRIZATableInfo).GetSingleName()
                End If
            Else
                Return "(Nothing)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Walks up the parent chain and returns the nearest enclosing FENRIZABaseSingleUC, or Nothing
    ''' when there is none.
    ''' </summary>
    Public Overridable ReadOnly Property ParentUCItem() As FENRIZABaseSingleUC
        Get
            Dim c As Control = Me.Parent
            Do While c IsNot Nothing
                If TypeOf c Is FENRIZABaseSingleUC Then Return DirectCast(c, FENRIZABaseSingleUC)
                c = c.Parent
            Loop
            Return Nothing
        End Get
    End Property

    <Category("FENRIZA")> _
    Public Overridable Property ParentCollectionControl() As FENRIZABaseCollectionUC
        Get
            ' Walks past any non-collection ancestors (panels, single-item controls) to the
            ' nearest enclosing FENRIZABaseCollectionUC.
            Dim c As Control = Me.Parent
            Do While c IsNot Nothing
                If TypeOf c Is FENRIZABaseCollectionUC Then Return DirectCast(c, FENRIZABaseCollectionUC)
                c = c.Parent
            Loop
            Return Nothing
        End Get
        Set(ByVal value As FENRIZABaseCollectionUC)
            ' Sets the immediate Parent, so the getter then returns the value itself; assigning
            ' Nothing removes this control from its container.
            Me.Parent = value
        End Set
    End Property

    Public Property ClassAssigner() As FENRIZAClassAssigner
        Get
            Return _ClassAssigner
        End Get
        Set(ByVal value As FENRIZAClassAssigner)
            _ClassAssigner = value
        End Set
    End Property

    Public Property CurrentClassObject() As FENRIZABaseClassItem
        Get
            Return _CurrentClassObject
        End Get
        Set(ByVal value As FENRIZABaseClassItem)
            _CurrentClassObject = value
        End Set
    End Property

#End Region
#Region "Methods"

    ''' <summary>
    ''' Post-order walk: all descendants are repopulated before pcControl itself, and each
    ''' FENRIZABaseSingleUC's Repopulate result is added in. Example: a panel holding two single
    ''' controls that each return 1 yields 2. The walk does not stop at nested controls, so single
    ''' controls inside a nested collection control are reached too. pcControl must not be Nothing.
    ''' </summary>
    Protected Function PopulateControl(ByVal pcControl As Control) As Integer
        Dim liRet As Integer = 0

        ' Loop through the controls
        If pcControl.Controls.Count > 0 Then
            For Each ctrl As Control In pcControl.Controls
                liRet += PopulateControl(ctrl)
            Next
        End If

        If TypeOf pcControl Is FENRIZABaseSingleUC Then liRet += DirectCast(pcControl, FENRIZABaseSingleUC).Repopulate()

        Return liRet
    End Function ' PopulateControl

    Protected Overridable Function LoadControl() As Integer
        Dim liRet As Integer = 0

        ' Only the children are walked; this control itself is not passed to PopulateControl.
        For Each ctrl As Control In Me.Controls
            liRet += PopulateControl(ctrl)
        Next

        Return liRet
    End Function ' LoadControl

    ''' <summary>
    ''' Same post-order walk as PopulateControl, but calling Save and tolerating a Nothing control,
    ''' which just returns 0.
    ''' </summary>
    Protected Overridable Function SaveItems(ByVal pcControl As Control) As Integer
        Dim liRet As Integer = 0

        If pcControl IsNot Nothing Then
            If pcControl.Controls.Count > 0 Then
                For Each ctrl As Control In pcControl.Controls
                    liRet += SaveItems(ctrl)
                Next
            End If
        End If

        If TypeOf pcControl Is FENRIZABaseSingleUC Then liRet += DirectCast(pcControl, FENRIZABaseSingleUC).Save()

        Return liRet
    End Function

    Protected Overridable Function SaveControl() As Integer
        Dim liRet As Integer = 0
        For Each ctrl As Control In Me.Controls
            liRet += SaveItems(ctrl)
        Next
        Return liRet
    End Function ' SaveControl

    Public Overridable Function Save() As Integer
        Return SaveControl()
    End Function

    Public Overridable Sub Repopulate()
        ' The repopulate count from LoadControl is discarded here.
        LoadControl()
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' pCase is not used; the control is simply redrawn.
    ''' </summary>
    Public Overridable Sub RefreshControl(ByVal pCase As FENRIZABaseClassItem)
        Me.Refresh()
    End Sub

    Public Overridable Sub DeleteCurrentEntry()

    End Sub

    Public Overridable Function SelectByID(ByVal piID As Integer) As Boolean

    End Function
#End Region
#Region "ReadOnly Handling"
    Public Overrides Property [ReadOnly]() As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' The base flag is stored before the children are updated, so anything reading
            ' ReadOnly during propagation already sees the new value.
            MyBase.ReadOnly = value
            SetControlReadOnly(Me, value)
        End Set
    End Property

    Protected Sub SetControlReadOnly(ByVal pControl As Control, ByVal pReadOnly As Boolean)
        ' Set read only for this control
        If pControl.Controls IsNot Nothing Then
            For Each cntrl As Control In pControl.Controls
                ' Plain containers are recursed into here, while nested single and collection
                ' controls are handed the value and apply it themselves. A nested collection goes
                ' through its own ReadOnly setter, so it raises its own ReadOnlyBeingSet events.
                If TypeOf cntrl IsNot FENRIZABaseSingleUC AndAlso TypeOf cntrl IsNot FENRIZABaseCollectionUC Then
                    SetControlReadOnly(cntrl, pReadOnly)
                ElseIf TypeOf cntrl Is FENRIZABaseSingleUC Then
                    DirectCast(cntrl, FENRIZABaseSingleUC).SetControlReadOnly(cntrl, pReadOnly)
                ElseIf TypeOf cntrl Is FENRIZABaseCollectionUC Then
                    DirectCast(cntrl, FENRIZABaseCollectionUC).ReadOnly = pReadOnly
                End If
            Next
        End If
        ' The event fires after the children have been processed, so an override or cancel from a
        ' handler affects only pControl, never the children already set.
        Dim lArgs As New ReadOnlyBeingSetEventArgs(pControl, pReadOnly)
        RaiseEvent ReadOnlyBeingSet(Me, lArgs)
        pReadOnly = lArgs.ReadOnly
        If Not lArgs.Cancel Then
            ' Select Case True takes the first matching branch, so the order matters: the
            ' FENRIZAIndTranslatedTextBox name test runs before the FENRIZATranslatedTextBox and
            ' TextBox type tests, and FENRIZATranslatedTextBox before TextBox.
            Select Case True
                Case pControl.GetType().Name = "FENRIZAIndTranslatedTextBox"
                    ' Matched by type name and set through FENRIZALib.Shared.FieldByName by member
                    ' name rather than through a typed cast.
                    FENRIZALib.[Shared].FieldByName(pControl, "ReadOnly") = pReadOnly
                Case TypeOf pControl Is FENRIZATranslatedTextBox
                    Dim lTextBox As FENRIZATranslatedTextBox = DirectCast(pControl, FENRIZATranslatedTextBox)
                    lTextBox.ReadOnly = pReadOnly
                Case TypeOf pControl Is TextBox
                    Dim lTextBox As TextBox = DirectCast(pControl, TextBox)
                    lTextBox.ReadOnly = pReadOnly
                Case TypeOf pControl Is FENRIZADateBox
                    Dim ltextBox As FENRIZADateBox = DirectCast(pControl, FENRIZADateBox)
                    ltextBox.ReadOnly = pReadOnly
                Case TypeOf pControl Is ComboBox
                    Dim ltextBox As ComboBox = DirectCast(pControl, ComboBox)
                    ' Combo boxes, buttons and check boxes are disabled rather than made
                    ' read-only.
                    ltextBox.Enabled = Not pReadOnly
                Case TypeOf pControl Is Button
                    Dim lButton As Button = DirectCast(pControl, Button)
                    ' Buttons named btnOK or btnCancel, in any letter case, keep their enabled
                    ' state whatever the read-only value.
                    If lButton.Name.ToLower <> "btnok" AndAlso lButton.Name.ToLower <> "btncancel" Then
                        lButton.Enabled = Not pReadOnly
                    End If
                Case TypeOf pControl Is CheckBox
                    Dim lCheckbox As CheckBox = DirectCast(pControl, CheckBox)
                    lCheckbox.Enabled = Not pReadOnly
                Case pControl.GetType().Name.ToLower = "ptgqagrid"
                    FENRIZALib.[Shared].FieldByName(pControl, "ReadOnly") = pReadOnly
                Case pControl.GetType().Name.ToLower = "c1flexgrid"
                    ' The sense is inverted for this grid: read-only true sets AllowEditing to
                    ' False.
                    FENRIZALib.[Shared].FieldByName(pControl, "AllowEditing") = Not pReadOnly
            End Select
        End If
    End Sub
#End Region
#Region "Event Handlers"
    Protected Overridable Sub FENRIZABaseCollectionUC_Load(ByVal sender As Object, ByVal e As EventArgs)

        ' Get access to the Parent Form
        If TypeOf Me.ParentForm Is FENRIZAForm Then
            Dim lForm As FENRIZAForm = DirectCast(Me.ParentForm, FENRIZAForm)
            ' Remove-then-add keeps a single subscription when Load fires more than once.
            RemoveHandler lForm.ReadOnlyChanged, AddressOf HandleReadOnlyChange
            AddHandler lForm.ReadOnlyChanged, AddressOf HandleReadOnlyChange
            ' The form's flag is applied before LoadControl, so repopulation runs with the
            ' read-only state already in place.
            Me.ReadOnly = lForm.ReadOnly
        End If

        LoadControl()
        RaiseEvent ClassLoadComplete(sender, e)
    End Sub

    Protected Overridable Sub HandleReadOnlyChange(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf Me.ParentForm Is FENRIZAForm Then
            Dim lForm As FENRIZAForm = DirectCast(Me.ParentForm, FENRIZAForm)
            ' The value comes from the form's ReadOnly property, not from the event arguments.
            Me.ReadOnly = lForm.ReadOnly
        End If
    End Sub

    Private Sub _ClassObject_BaseItemChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        ' These forwarders pass the collection's sender on unchanged, so subscribers see the
        ' collection or item as sender, not this control.
        RaiseEvent BaseItemChanged(sender, e)
    End Sub

    Private Sub _ClassObject_ChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _ClassObject.ChildAdded
        RaiseEvent BaseItemChildAdded(sender, e)
    End Sub

    Private Sub _ClassObject_ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _ClassObject.ChildChanged
        RaiseEvent BaseItemChildChanged(sender, e)
    End Sub

    Private Sub _ClassObject_ChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _ClassObject.ChildRemoved
        RaiseEvent BaseItemChildRemoved(sender, e)
    End Sub

    Private Sub _ClassObject_ItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _ClassObject.ItemAdded
        RaiseEvent ItemAdded(sender, e)
        ' AutoRepopulate is checked only after subscribers to ItemAdded have run.
        If e.AutoRepopulate Then Repopulate()
    End Sub

    Private Sub _ClassObject_ItemRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _ClassObject.ItemRemoved
        RaiseEvent ItemRemoved(sender, e)
        If e.AutoRepopulate Then Repopulate()
    End Sub

    ''' <summary>
    ''' Public so it can be attached to the parent form's KeyDown, which the ParentChanged handler
    ''' does; it re-raises the key as ParentKeyDown.
    ''' </summary>
    Public Sub DoParentKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        RaiseEvent ParentKeyDown(sender, e)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Remove Class Object handlers if ClassObject is valid
        If _ClassObject IsNot Nothing Then
            RemoveHandler _ClassObject.BaseItemChanged, AddressOf _ClassObject_BaseItemChanged
            RemoveHandler _ClassObject.ItemAdded, AddressOf _ClassObject_ItemAdded
            RemoveHandler _ClassObject.ItemRemoved, AddressOf _ClassObject_ItemRemoved

            ' Clearing the WithEvents field also detaches every Handles-clause handler from the
            ' collection.
            _ClassObject = Nothing      ' Set the ClassObject back to nothing
        End If

        RemoveHandler Load, AddressOf FENRIZABaseCollectionUC_Load

        ' Remove Form Handlers if present
        Dim lForm As FENRIZAForm = TryCast(Me.ParentForm, FENRIZAForm)
        If lForm IsNot Nothing Then
            RemoveHandler lForm.KeyDown, AddressOf DoParentKeyDown
            RemoveHandler lForm.ReadOnlyChanged, AddressOf HandleReadOnlyChange
        End If

        MyBase.Dispose(disposing)
    End Sub

    Public Sub RemoveHandlers(ByVal parentFENRIZAForm As FENRIZAForm)
        If parentFENRIZAForm IsNot Nothing Then
            RemoveHandler parentFENRIZAForm.KeyDown, AddressOf DoParentKeyDown
            RemoveHandler parentFENRIZAForm.ReadOnlyChanged, AddressOf HandleReadOnlyChange
            ' Also detaches OnReadOnlyChange, which nothing in this class attaches.
            RemoveHandler parentFENRIZAForm.ReadOnlyChanged, AddressOf Me.OnReadOnlyChange
        End If
    End Sub

    Private Sub FENRIZABaseCollectionUC_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Me.ParentForm IsNot Nothing AndAlso TypeOf Me.ParentForm Is FENRIZAForm Then
            RemoveHandler DirectCast(Me.ParentForm, FENRIZAForm).ReadOnlyChanged, AddressOf Me.OnReadOnlyChange
        End If
    End Sub

    Private Sub FENRIZABaseCollectionUC_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        ' Runs only when the control has no Site, as at run time outside a designer, and is not
        ' being disposed. If the new parent is not yet on a form, ParentForm is Nothing and no key
        ' wiring happens until a later parent change.
        If Me.Site Is Nothing AndAlso Not Me.Disposing AndAlso Not Me.IsDisposed AndAlso Me.ParentForm IsNot Nothing Then
            ' KeyPreview makes the form receive key events before the focused child, so
            ' DoParentKeyDown sees keys pressed anywhere on the form.
            Me.ParentForm.KeyPreview = True
            RemoveHandler Me.ParentForm.KeyDown, AddressOf DoParentKeyDown
            AddHandler Me.ParentForm.KeyDown, AddressOf DoParentKeyDown
        End If
    End Sub
#End Region
End Class
