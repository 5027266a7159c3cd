#Region "Imports"
Imports System.Windows.Forms
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZALib
Imports System.Collections.Specialized
Imports FENRIZA.DradaNo.CleaningServices
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Misc
Imports C1.Win.C1FlexGrid

#End Region

''' 
''' <summary>
''' The foundation form base, all FENRIZAForms will derive from this
''' </summary>
''' <remarks></remarks>
Public Class FENRIZAForm
    Inherits ReleaserForm

#Region "Events"

    '''<summary>Indicates that the Read Only property has changed.</summary>
    <Description("Indicated the read only flag on the form changed")> _
    Public Event ReadOnlyChanged(ByVal sender As Object, ByVal e As EventArgs)

    '''<summary>Indicates that the Read Only property is going to be set on an individual control.</summary>
    <Description("Read only for an individual control is trying to be set, hanlde it if you wish")> _
    Public Event ReadOnlyBeingSetForControl(ByVal sender As Object, ByVal e As ReadOnlyBeingSetEventArgs)

#End Region

#Region "Get API"

    'GetFocus is a Windows API call
    'it is used to find the control, in windows, that has focus
    'this is usefull for finding all types of things
    Public Declare Function GetFocus Lib "user32.dll" Alias "GetFocus" () As IntPtr

#End Region

#Region "Variables"

    '''<summary>Read only flag, you should ONLY check this in this form, THE SECOND you exit this form it
    ''' must be reset back to the prior value!!</summary>
    Protected _ReadOnly As Boolean = False
    ''' <summary>
    ''' The caption without ExtraCaption and without the read-only suffix.
    ''' </summary>
    Protected _OriginalCaption As String = ""
    Protected _ExtraCaption As String = String.Empty
    Protected _EnterBehavesAsTab As Boolean = True
    Protected _SupportSizePersistance As Boolean = True
    ''' <summary>
    ''' Stays Nothing until OnLoad, and remains Nothing when persistence is off or no load
    ''' delegate exists.
    ''' </summary>
    Protected _UIPersistData As PersistUICollection = Nothing

    '''<summary>sets a delegate to control the evemnt to follow toar the control that was clicked</summary>
    Protected _toolstripHandler As ToolStripItemClickedEventHandler = Nothing

    Protected _toolstripDropDown As EventHandler = Nothing

#End Region

#Region "ToolStrip Management"

    ''' <summary>
    ''' RemoveToolStripEventHandlers sets this to Nothing.
    ''' </summary>
    Private _toolstripControls As List(Of ToolStrip) = New List(Of System.Windows.Forms.ToolStrip)
    Public ReadOnly Property ToolstripControls() As List(Of ToolStrip)
        Get
            Return _toolstripControls
        End Get
    End Property

#End Region


    'Contains the persisted name-value text pairs for a particular screen.
    Protected _UITextSwitch As HybridDictionary
    ''' <summary>
    ''' Defaults to the form's Name; derived forms may override it.
    ''' </summary>
    Public Overridable ReadOnly Property FENRIZAName() As String
        Get
            Return Name
        End Get
    End Property

#Region "Properties"

    ''' <summary>
    ''' Read in OnLoad and again on every save, so changes after load affect saving only.
    ''' </summary>
    <Category("FENRIZA"), Description(" Turn On/Off the Ability to persist size and positioning of child controls"), _
        DefaultValue(True)> _
    Public Property SupportSizePersistance() As Boolean
        Get
            Return _SupportSizePersistance
        End Get
        Set(ByVal value As Boolean)
            _SupportSizePersistance = value
        End Set
    End Property
    'Indicates whether or not to switch text dynamically.
    Private _SupportUITextSwitch As Boolean = True
    ''' <summary>
    ''' Only read in OnLoad, so changing it after load has no effect.
    ''' </summary>
    Public Property SupportUITextSwitch() As Boolean
        Get
            Return _SupportUITextSwitch
        End Get
        Set(ByVal Value As Boolean)
            _SupportUITextSwitch = Value
        End Set
    End Property

    ''' <summary>
    ''' This hides the base Text by signature. Code holding a Form or Control reference sets the
    ''' base Text directly and bypasses _OriginalCaption and the suffix.
    ''' </summary>
    <Description("Caption for this Form")> _
    Overloads Property Text() As String
        Get
            Return _OriginalCaption
        End Get
        Set(ByVal Value As String)
            _OriginalCaption = Value
            ' Setting Text shows the bare caption plus any read-only suffix. An ExtraCaption
            ' shown before is dropped until ExtraCaption is set again.
            MyBase.Text = Value
            If [ReadOnly] Then
                'Since we want users to know if they are working with a read only copy of a record, always append
                ' read only to the title on a form.  It gives us the ability to recognize it without changing any internal
                ' names on the form itself.
                MyBase.Text &= " [Read Only]"
            End If
        End Set
    End Property

    ''' <summary>
    ''' Extra Caption for the form, for status updates, etc
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Extra Caption for the form, for status updates, etc"), _
        Category("FENRIZA")> _
    Public Property ExtraCaption() As String
        Get
            Return _ExtraCaption
        End Get
        Set(ByVal value As String)
            _ExtraCaption = value

            ' Whitespace-only counts as empty. The value must not be Nothing because Trim is
            ' called on it. Example: caption "Case", extra "Saving" and read-only give "Case -
            ' Saving [Read Only]".
            If _ExtraCaption.Trim() = "" Then
                'then just set it to blank, have to call the base class because
                'we are overriding the normal text function
                MyBase.Text = _OriginalCaption
            Else
                'we have something, append it to the original text, followed by a hyphon
                MyBase.Text = _OriginalCaption & " - " & _ExtraCaption
            End If

            'Since we want users to know if they are working with a read only copy of a record, always append
            ' read only to the title on a form.  It gives us the ability to recognize it without changing any internal
            ' names on the form itself.  Make sure it is sunk in each time there is a change to the caption!
            If [ReadOnly] Then MyBase.Text &= " [Read Only]"
        End Set
    End Property


    ''' <summary>
    ''' Turns on/off the force Tab on Enter ability for the control (Only on certain ones like combos, textboxes, etc)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Turns on/off the force Tab on Enter ability for the control (Only on certain ones like combos, textboxes, etc)"), _
        Category("FENRIZA"), _
        DefaultValue(True)> _
    Public Property EnterBehavesAsTab() As Boolean
        Get
            Return _EnterBehavesAsTab
        End Get
        Set(ByVal value As Boolean)
            ' Read on every key press, so a change takes effect immediately.
            _EnterBehavesAsTab = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the Read Only flag, all child controls should handle the read only flag.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("FENRIZA Court Form"), Description("Sets the Read Only flag, all child controls should handle the read only flag."), _
        DefaultValue(False)> _
    Public Property [ReadOnly]() As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal Value As Boolean)

            'check to see if we are already read only, if so there is no reason to change it
            ' we prevent this for other security reasons (main form has one very little field on it, that needs to be
            ' always editable, so we will prevent you from making the main form ever 'read only'
            If _ReadOnly <> Value AndAlso Me.GetType().Name <> "frmMain" Then
                'SetControlReadOnly may be overridden by our base form.  This is by design, many forms have tabs or
                'sub uc controls, and the power is in the hands of the developer at that point to handle things 
                'appropriately.  Don't change this function, change the same function in your base form instead.
                _ReadOnly = Value
                ' _ReadOnly is assigned before the caption is reapplied below, so the
                ' ExtraCaption setter sees the new value and adds or drops " [Read Only]". The
                ' event is raised last, after controls and caption are updated. Setting the
                ' same value again does nothing and raises no event, and a form whose type is
                ' named "frmMain" never changes state.
                SetControlReadOnly(Me, Value)

                'update the caption
                ExtraCaption = ExtraCaption  'just sets it like it is, with our new addition of read only, we will take care of it
                RaiseEvent ReadOnlyChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

#End Region

#Region "Persistance"

    'save the persisted data in the onload event for this form
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The base call raises Load first. Load handlers therefore run before persisted layout
        ' is loaded and before text replacement, and replaced text overwrites anything they
        ' set.
        MyBase.OnLoad(e)
        'this is the first point this form actually has a name, so use the 
        'delegate function to get the persist data for this form
        If SupportSizePersistance AndAlso Not StaticInfo.delPersistLoadControlData Is Nothing Then _UIPersistData = StaticInfo.delPersistLoadControlData(Me, "")

        ' CanAdministerPersistText is only assigned here. Without the delegate it stays False
        ' and the text-administration shortcut is ignored.
        If Not Me.DesignMode AndAlso SupportUITextSwitch AndAlso StaticInfo.delPersistTextAdministrator IsNot Nothing Then
            CanAdministerPersistText = StaticInfo.delPersistTextAdministrator()
            ReplaceTextInControls(Me)
        End If
    End Sub

#End Region

#Region "Text Persistance Switching"

    Private _CanAdministerPersistText As Boolean = False

    ''' <summary>
    ''' Indicates whether text administration is possible (verified through
    ''' the delegate function).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property CanAdministerPersistText() As Boolean
        Get
            Return _CanAdministerPersistText
        End Get
        Set(ByVal Value As Boolean)
            _CanAdministerPersistText = Value
        End Set
    End Property
    ''' <summary>
    ''' OnClosing calls this before the base raises Closing, so layout is saved even if a
    ''' Closing handler then cancels the close.
    ''' </summary>
    Public Sub SaveControlData()
        'for now, always save the control data when this form closes, we save it no matter what, 
        'so that way it is always up to date for this user
        If SupportSizePersistance AndAlso Not StaticInfo.delPersistLoadControlData Is Nothing Then StaticInfo.delPersistSaveControlData(_UIPersistData, Me, "")
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        'save the control persist data
        SaveControlData()

        MyBase.OnClosing(e)
    End Sub

#End Region

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)


        'CTRL+SHIFT+Y
        'Toggles the read/write status on the screen
        Dim t As Control = Control.FromHandle(GetFocus())
        ' KeyData is compared exactly, so any extra modifier stops the match. The toggle goes
        ' through the property, so the frmMain rule and the ReadOnlyChanged event still apply.
        If e.KeyData = (Keys.Control Or Keys.Shift Or Keys.Y) AndAlso StaticInfo.InDebugMode Then
            [ReadOnly] = Not ([ReadOnly])
        End If
        If e.KeyData = (Keys.Control Or Keys.Shift Or Keys.W Or Keys.Alt) Then
            InfoBox.ShowInfoBox(Utilities.GetControlHeirarchy(t), "Control that has focus")
        End If
        'CTRL+SHIFT+T!!! Text administration on the screen (only display when text administration
        ' is possible).
        If CanAdministerPersistText Then
            ' The match needs Ctrl+Shift+Alt+T exactly.
            If e.KeyData = (Keys.Control Or Keys.Shift Or Keys.T Or Keys.Alt) Then
                If Not t Is Nothing Then
                    'Find the form of the control with focus.
                    Dim parentName As String = String.Empty
                    Dim controlFrm As Form = t.FindForm()
                    ' Only a focused user control whose name starts with "uc" narrows the
                    ' lookup. Otherwise the data is fetched by form name alone.
                    If TypeOf t Is UserControl AndAlso t.Name.StartsWith("uc") Then parentName = t.Name
                    ' Keyed by the form that holds the focused control, falling back to this
                    ' form's name. Using disposes the dialog after it closes.
                    Using frmTextAdmin As New frmTextReplacement2(t, StaticInfo.delGetTextPersistData(If(controlFrm IsNot Nothing, controlFrm.Name, Me.Name), parentName))
                        If frmTextAdmin.ShowDialog() = DialogResult.OK Then
                            For Each p As PersistText In frmTextAdmin.PersistTextData
                                StaticInfo.delPersistTextData(p)
                            Next
                            ' Text is reapplied to the form holding the edited control so the
                            ' change shows at once.
                            If Not controlFrm Is Nothing Then
                                Me.ReplaceTextInControls(controlFrm)
                            Else
                                Me.ReplaceTextInControls(Me)
                            End If
                            Me.Refresh()
                        End If
                    End Using
                End If
            End If
        End If

        ' Enter stays untouched for multiline text boxes, where it inserts a new line, and for
        ' the controls named below. Names are matched exactly and case-sensitively, anywhere
        ' on the form.
        Dim captureKey As Boolean = True
        If Not t Is Nothing AndAlso TypeOf t Is TextBox AndAlso CType(t, TextBox).Multiline Then
            captureKey = False
        End If
        'The Financial screen's AmountToPay text box keeps its Enter too.
        If Not t Is Nothing AndAlso t.Name = "txtAmountToPay" Then
            captureKey = False
        End If
        If Not t Is Nothing Then
            If t.Name = "txtCaseNumberInput" OrElse t.Name = "txtEvidenceLabel" Then
                captureKey = False
            End If
        End If
        If Not t Is Nothing AndAlso t.Name = "fgDockets" Then
            captureKey = False
        End If

        'Added support for an automatic return to tab in order to improve workflow
        If Not t Is Nothing AndAlso EnterBehavesAsTab AndAlso e.KeyData = Keys.Return Then
            If captureKey Then
                If Not t Is Nothing Then
                    'Added support for datebox, which triggers a popup when return is pressed
                    If TypeOf t Is TextBox OrElse TypeOf t Is CheckBox OrElse TypeOf t Is ComboBox Then

                        ' Controls inside a date box or a FlexGrid keep Enter for their own
                        ' use. The "FlexGrid" match is case-sensitive.
                        If Not t.Parent Is Nothing AndAlso Not TypeOf t.Parent Is FENRIZADateBox AndAlso _
                            t.Parent.GetType.Name.ToLower <> "FENRIZADateBox" AndAlso Not t.Parent.GetType.Name.Contains("FlexGrid") Then
                            ' Handled is set before the Tab is sent so base OnKeyDown, and
                            ' with it the KeyDown event, is skipped. SendWait blocks until the
                            ' Tab has been processed.
                            e.Handled = True 'blocks the key stroke from being processed by other methods when we turn it to a tab stroke
                            SendKeys.SendWait("{Tab}")
                        End If
                    End If
                End If
            End If
        End If

        ' KeyDown subscribers only see keys this method did not mark as handled.
        If Not e.Handled Then MyBase.OnKeyDown(e)
    End Sub

#Region "Infragsitic Control Cleanup"

    '''<summary>
    ''' Due to the warm reset and process cleanup process infragistic controls must be
    ''' disposed off in a more tedious fashion
    ''' </summary>
    ''' <remarks></remarks>
    Private infragisticsControls As New List(Of Control)
    ''' <summary>
    ''' After this runs the list is Nothing, and a second call does nothing. The ControlAdded
    ''' handler adds to this list without a null check, so this belongs only in teardown.
    ''' </summary>
    Public Sub DisposeInfragisticsObjects()
        If infragisticsControls IsNot Nothing Then
            For Each c As Control In infragisticsControls
                If c IsNot Nothing AndAlso Not c.IsDisposed Then

                    'step 1 - suspend layout of the container
                    Try
                        ' Any exception from one control is swallowed so the remaining
                        ' controls are still disposed.
                        c.SuspendLayout()
                        c.Dispose()
                    Catch
                    End Try
                End If
            Next
            infragisticsControls.Clear()
            infragisticsControls = Nothing
        End If
    End Sub

    '''<summary>
    ''' Keeps a running tally of any infragistic controls
    ''' that were seen while loading the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FENRIZAForm_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' ControlAdded on the form fires only for its direct children, so nested Infragistics
        ' controls are not tracked. The type name is compared case-insensitively, which
        ' catches any type in that namespace.
        If e.Control IsNot Nothing AndAlso e.Control.GetType().FullName.ToLower().Contains("infragistics") Then
            infragisticsControls.Add(e.Control)
        End If
        ' User controls named "uc..." get text replacement as soon as they are added. This
        ' path does not check SupportUITextSwitch.
        If Not Me.DesignMode AndAlso e.Control IsNot Nothing AndAlso e.Control.Name.StartsWith("uc") Then ReplaceTextInControls(e.Control)
    End Sub

    ''' <summary>
    ''' The order is: detach from the container, empty each toolbar, then dispose the toolbar
    ''' and tool collections, then the manager. Each Dispose has its own Try so a failure does
    ''' not skip the later steps.
    ''' </summary>
    Public Sub DisposeToolbars(ByVal toolbarmanager As UltraToolbarsManager)
        If toolbarmanager IsNot Nothing Then
            toolbarmanager.DockWithinContainer = Nothing
            For Each t As UltraToolbar In toolbarmanager.Toolbars
                t.Tools.Clear()
            Next
            For Each t As ToolBase In toolbarmanager.Tools
                If TypeOf t Is PopupMenuTool Then
                    'we are fine
                    Dim toolDisposed As Boolean = t.Disposed
                End If
            Next
            Try
                toolbarmanager.Toolbars.Dispose()
            Catch
            End Try
            Try
                toolbarmanager.Tools.Dispose()
            Catch
            End Try
            Try
                toolbarmanager.Dispose()
            Catch
            End Try
        End If
        toolbarmanager = Nothing
    End Sub

#End Region

#Region "Toolstrip Event Clearer"

    ''' <summary>
    ''' Toolstrips don't dispose, you can find them at the settings page
    ''' under the ToolStripDropDrownItem.
    ''' 
    ''' This routine iterates through all of the controls and any subitems to remove
    ''' the event handlers.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveToolStripEventHandlers()
        ' Only drop-down buttons and menu items, and their nested menu items, are visited;
        ' plain top-level items are left alone. Afterwards the list is Nothing and
        ' ToolstripControls returns Nothing.
        If _toolstripControls IsNot Nothing Then
            For Each ts As ToolStrip In _toolstripControls
                For Each i As ToolStripItem In ts.Items
                    If TypeOf i Is ToolStripDropDownButton Then
                        'this class and the base class apperently use two totally different
                        'events to handle this.  Most of the time the ToolStripDropDown will clear
                        'us up, but sometimes we might as well just go for it and remove the 
                        'child handlers
                        RemoveHandlersFromSubitem(TryCast(i, ToolStripDropDownButton))
                    ElseIf TypeOf i Is ToolStripMenuItem Then
                        'this class and the base class apperently use two totally different
                        'events to handle this.  Most of the time the ToolStripDropDown will clear
                        'us up, but sometimes we might as well just go for it and remove the 
                        'child handlers
                        RemoveHandlersFromSubitem(TryCast(i, ToolStripMenuItem))
                    End If
                Next
            Next
            ' This must stay after the loop because the recursive helpers read
            ' _toolstripHandler. _toolstripDropDown is not cleared here.
            _toolstripHandler = Nothing
            _toolstripControls.Clear()
            _toolstripControls = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Recursive function, if any sub item has sub items, then we have to call this
    ''' function again for those children.
    ''' </summary>
    ''' <param name="subitem"></param>
    ''' <remarks></remarks>
    Private Sub RemoveHandlersFromSubitem(ByVal subitem As ToolStripMenuItem)
        If subitem IsNot Nothing Then
            ' Children are handled first and depth-first. Only ToolStripMenuItem children are
            ' recursed into.
            For Each i As ToolStripItem In subitem.DropDownItems
                If TypeOf i Is ToolStripMenuItem Then
                    RemoveHandlersFromSubitem(TryCast(i, ToolStripMenuItem))
                End If
            Next
            If _toolstripHandler IsNot Nothing Then RemoveHandler subitem.DropDownItemClicked, _toolstripHandler
            If _toolstripDropDown IsNot Nothing Then RemoveHandler subitem.DropDownOpened, _toolstripDropDown
        End If
    End Sub
    ''' <summary>
    ''' Same walk as the menu-item overload. The overload is picked by the TryCast type at the
    ''' call site.
    ''' </summary>
    Private Sub RemoveHandlersFromSubitem(ByVal subitem As ToolStripDropDownButton)
        If subitem IsNot Nothing Then
            For Each i As ToolStripItem In subitem.DropDownItems
                If TypeOf i Is ToolStripMenuItem Then
                    RemoveHandlersFromSubitem(TryCast(i, ToolStripMenuItem))
                End If
            Next
            If _toolstripHandler IsNot Nothing Then RemoveHandler subitem.DropDownItemClicked, _toolstripHandler
            If _toolstripDropDown IsNot Nothing Then RemoveHandler subitem.DropDownOpened, _toolstripDropDown
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Turns the read only flag on/off throughout the form,
    ''' it resets the caption of the form if necessary to indicate read only status of
    ''' our form
    ''' </summary>
    ''' <param name="pReadOnly"></param>
    ''' <remarks></remarks>
    Protected Sub SetControlReadOnly(ByVal pControl As Control, ByVal pReadOnly As Boolean)
        'go ahead and run through all of the loops and change things to their management as appropriate
        'just cycle through each control, and check to see if it is one of the controls we can set the editing status for.

        'If the UC is a BaseSingleControl and BaseCollectionControl, then 
        ' the value is set in both the sub user controls AND in the base uc.




        'And, next, check for sub user controls (we must pass the ReadOnly to those as well).

        If Not pControl.Controls Is Nothing Then

            For Each c As Control In pControl.Controls
                'just cycle through each control, and check to see if it is one of the controls
                'we can set the editing status for.  If it is a user control, then run the ReadOnly
                'through the user control as well.
                If Not TypeOf c Is FENRIZABaseSingleUC AndAlso Not TypeOf c Is FENRIZABaseCollectionUC Then
                    SetControlReadOnly(c, pReadOnly)
                Else
                    If TypeOf c Is FENRIZABaseSingleUC Then
                        CType(c, FENRIZABaseSingleUC).SetControlReadOnly(c, pReadOnly)
                    ElseIf TypeOf c Is FENRIZABaseCollectionUC Then
                        CType(c, FENRIZABaseCollectionUC).ReadOnly = pReadOnly
                    End If
                End If
            Next
        End If

        ' The event is raised once for every control in the tree, including containers and the
        ' form itself. Children have already been processed at this point, so a handler that
        ' cancels or changes the value affects only this control, not its descendants.
        Dim rboea As New ReadOnlyBeingSetEventArgs(pControl, pReadOnly)
        RaiseEvent ReadOnlyBeingSetForControl(Me, rboea)
        pReadOnly = rboea.ReadOnly 'just set it accordingly
        If rboea.Cancel Then Exit Sub

        ' The first true case wins, so a more specific test has to stay above a broader one
        ' such as TextBox.
        Select Case True
            Case pControl.GetType.Name = "FENRIZAIndTranslatedTextBox"
                [Shared].FieldByName(pControl, "ReadOnly") = pReadOnly
            Case TypeOf pControl Is FENRIZATranslatedTextBox
                CType(pControl, FENRIZATranslatedTextBox).ReadOnly = pReadOnly
            Case TypeOf pControl Is TextBox
                CType(pControl, TextBox).ReadOnly = pReadOnly
            Case TypeOf pControl Is FENRIZADateBox
                CType(pControl, FENRIZADateBox).ReadOnly = pReadOnly
            Case TypeOf pControl Is ComboBox
                ' Combo boxes and check boxes have no ReadOnly property, so they are disabled
                ' instead.
                CType(pControl, ComboBox).Enabled = Not pReadOnly
            Case TypeOf pControl Is Button
                Dim bntWork As Button = CType(pControl, Button)
                ' Buttons named btnOK or btnCancel, in any case, are never changed in either
                ' direction.
                If bntWork.Name.ToLower <> "btnok" AndAlso _
                    bntWork.Name.ToLower() <> "btncancel" Then
                    bntWork.Enabled = Not pReadOnly
                End If
            Case TypeOf pControl Is CheckBox
                CType(pControl, CheckBox).Enabled = Not pReadOnly
            ' These grids are matched by exact runtime type name, so subclasses are not
            ' caught, and set through the helper by property name.
            Case pControl.GetType.Name.ToLower = "ptgqagrid"
                [Shared].FieldByName(pControl, "ReadOnly") = pReadOnly
            Case pControl.GetType.Name.ToLower = "c1flexgrid"
                [Shared].FieldByName(pControl, "AllowEditing") = Not pReadOnly
        End Select
    End Sub

    ''' <summary>
    ''' The toolstrip list and handlers and the persist data are cleaned even when disposing is False.
    ''' RemoveHandlers runs before the base Dispose because it walks child controls that must
    ''' still exist.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        'Remove toolstrip handlers
        RemoveToolStripEventHandlers()
        'Remove the persist data.
        If _UIPersistData IsNot Nothing Then _UIPersistData.Clear()
        If disposing Then
            'clean up the infragistics references
            DisposeInfragisticsObjects()
            RemoveHandlers()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Public Overloads Sub Dispose()
        ' Cleanup is already done, so the finalizer would only repeat it.
        Dispose(True)
        GC.SuppressFinalize(Me) 'this is ME, we just exited the form, get rid of me, this is not a pointer
    End Sub

    ''' <summary>
    ''' Children are processed before their parent. Panels are walked but not disposed
    ''' themselves, while their children still are.
    ''' </summary>
    Public Sub DisposeAllControls(ByVal pControl As Control)
        Dim ctrl As Control = Nothing
        For Each ctrl In pControl.Controls
            If Not ctrl Is Nothing Then
                Try
                    DisposeAllControls(ctrl)
                Catch ex As Exception

                End Try
            End If
        Next

        'The children are walked before the disposing below; walked after it, disposing the
        'splitter panel controls threw exceptions. So they are checked first in the call, and
        'not disposed of on this level.

        'Don't dispose of the actual form.
        'Error could be thrown on "Application.Run(...)" if dispose is executed on the form
        '045,055,704 and other forms like it in ACS.
        If Not TypeOf pControl Is FENRIZAForm AndAlso Not pControl.IsDisposed _
            AndAlso Not pControl.Disposing AndAlso Not TypeOf pControl Is SplitterPanel _
            AndAlso pControl.Name <> "fgCaseEvents" Then    'Problems with the cellButtonClick and disposing
            Try
                'release any memory usage before disposal
                If TypeOf pControl Is TreeView Then
                    ' The tree is emptied before disposal to release its nodes.
                    Utilities.ClearTree(CType(pControl, TreeView))
                End If
                If Not pControl.Disposing AndAlso Not pControl.IsDisposed AndAlso Not TypeOf pControl Is Panel Then
                    pControl.Dispose()
                End If
            Catch
            End Try
        End If
    End Sub

    '''<summary>
    ''' Iterates through all of the UCs and removes any event handlers
    ''' that were not automatically cleared by the winforms mechanism.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveHandlers()
        For Each thecontrol As Control In Me.Controls
            RemoveHandlersFromBaseUCs(Me, thecontrol)
        Next
    End Sub

    ''' <summary>
    ''' Calls the delegate to remove the handlers from the
    ''' UC state.
    ''' 
    ''' frmThallium has an Infragistics tree that just 
    ''' never releases unless it dies a horrible death by
    ''' doing this first.
    ''' </summary>
    ''' <param name="theFENRIZAForm"></param>
    ''' <param name="theControl"></param>
    ''' <remarks></remarks>
    Private Sub RemoveHandlersFromBaseUCs(ByVal theFENRIZAForm As FENRIZAForm, ByVal theControl As Control)
        If theControl IsNot Nothing Then
            For Each c As Control In theControl.Controls
                ' Descendants are handled before c. A control matching more than one type gets
                ' each RemoveHandlers call.
                RemoveHandlersFromBaseUCs(theFENRIZAForm, c)
                Dim FENRIZASingle As FENRIZABaseSingleUC = TryCast(c, FENRIZABaseSingleUC)
                Dim FENRIZACollection As FENRIZABaseCollectionUC = TryCast(c, FENRIZABaseCollectionUC)
                Dim PTGUC As FENRIZAUserControl = TryCast(c, FENRIZAUserControl)
                If FENRIZASingle IsNot Nothing Then FENRIZASingle.RemoveHandlers(Me)
                If FENRIZACollection IsNot Nothing Then FENRIZACollection.RemoveHandlers(Me)
                If PTGUC IsNot Nothing Then PTGUC.RemoveHanelders(Me)
            Next
        End If
    End Sub


    '''<summary>
    ''' Iterates through the control and childs controls looking for
    ''' a text replacement opportunity.  For this to work you should 
    ''' generally call this from the main Form!!!!
    ''' </summary>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Public Sub ReplaceTextInControls(ByVal p As Control)
        ' Data is keyed by the form's name when p is a Form, otherwise by this form's name.
        Dim FormName As String = String.Empty
        Dim ParentName As String = Me.Name
        If TypeOf p Is Form Then ParentName = p.Name
        Dim persistTextDetails As List(Of PersistText) = StaticInfo.delGetTextPersistData(ParentName, FormName)
        Dim searchContainer As Control = p
        Dim matchedControls As List(Of Control) = Nothing
        Dim theControl As Control = Nothing
        For Each currentControl As PersistText In persistTextDetails
            theControl = Nothing
            searchContainer = p
            'First look the container control directly.
            matchedControls = PersistText.FindControl(searchContainer, currentControl.FindControlName)

            ' A single match whose element name differs falls through to the parent-container
            ' search below, the same as no match.
            If matchedControls.Count = 1 AndAlso PersistUICollection.GetElementNameRefined(matchedControls(0)) = currentControl.ElementName Then
                theControl = matchedControls(0)
            Else
                If matchedControls.Count > 1 Then
                    For Each ctl As Control In matchedControls

                        If PersistUICollection.GetElementNameRefined(ctl) = currentControl.ElementName Then
                            theControl = ctl
                            Exit For
                        End If
                    Next
                Else
                    'Need to look for the parent container/control.
                    'Then look at its children.
                    matchedControls = PersistText.FindControl(searchContainer, currentControl.ParentName)
                    ' Every matched parent container is searched, and a later container's hit
                    ' replaces an earlier one. So when several containers match, the last one
                    ' wins.
                    For Each ctl As Control In matchedControls
                        Dim foundControls() As Control = ctl.Controls.Find(currentControl.FindControlName, True)
                        If foundControls.Length = 1 AndAlso PersistUICollection.GetElementNameRefined(foundControls(0)) = currentControl.ElementName Then
                            theControl = foundControls(0)
                        Else
                            For Each fctl As Control In foundControls
                                If PersistUICollection.GetElementNameRefined(fctl) = currentControl.ElementName Then
                                    theControl = fctl
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            End If
            ' The fallback only looks at direct children of the form, by key, and returns
            ' Nothing when absent.
            If theControl Is Nothing Then theControl = Me.Controls.Item(currentControl.ControlName)
            If Not theControl Is Nothing Then
                'Check to see if its a tab page.  Handle it through modifying the tab instead.
                If currentControl.ControlType = "UltraTab" Then
                    Dim theTabControl As UltraTabControl = TryCast(theControl, UltraTabControl)
                    Try
                        If Not theTabControl Is Nothing AndAlso Not theTabControl.Tabs(currentControl.ControlName) Is Nothing Then
                            ' A blank replacement leaves the existing text. Hidden can only
                            ' hide: a record with Hidden False never makes a previously hidden
                            ' item visible again.
                            If currentControl.TextReplacement.Trim.Length > 0 Then theTabControl.Tabs(currentControl.ControlName).Text = currentControl.TextReplacement
                            If currentControl.Hidden Then theTabControl.Tabs(currentControl.ControlName).Visible = Not currentControl.Hidden
                        End If
                    Catch ex As Exception
                    End Try
                ElseIf currentControl.ControlType = "ToolStripLabel" Then
                    Try
                        If currentControl.TextReplacement.Trim.Length > 0 Then TryCast(theControl, ToolStrip).Items(currentControl.ControlName).Text = currentControl.TextReplacement
                        If currentControl.Hidden Then TryCast(theControl, ToolStrip).Items(currentControl.ControlName).Visible = Not currentControl.Hidden
                    Catch ex As Exception
                    End Try
                ElseIf currentControl.ControlType = "ToolStripMenuItem" Then
                    Try
                        ' ControlName holds "button|item", e.g. "ddbActions|mnuPrint" gives
                        ' button key "ddbActions" and item key "mnuPrint". A name without "|"
                        ' throws on index 1, which the Try below absorbs.
                        Dim controlNames() As String = Split(currentControl.ControlName, "|")
                        If currentControl.TextReplacement.Trim.Length > 0 Then CType(CType(theControl, ToolStrip).Items(controlNames(0)), ToolStripDropDownButton).DropDownItems(controlNames(1)).Text = currentControl.TextReplacement
                        If currentControl.Hidden Then CType(CType(theControl, ToolStrip).Items(controlNames(0)), ToolStripDropDownButton).DropDownItems(controlNames(1)).Visible = Not currentControl.Hidden
                        ' When a label with this name exists anywhere under p, its text
                        ' replaces the phrase in the tooltip. Example: label "Installment
                        ' Plan" turns "Open Payment Plan" into "Open Installment Plan", and
                        ' "open payment plan" into "open installment plan". Replace is
                        ' case-sensitive, so other casings are left as is.
                        Dim paymentLabel As List(Of Control) = PersistText.FindControl(p, "lblReplacePaymentPlanWithThisText")
                        If paymentLabel.Count > 0 Then
                            Dim aDropDownItem As ToolStripDropDownItem = TryCast(CType(CType(theControl, ToolStrip).Items(controlNames(0)), ToolStripDropDownButton).DropDownItems(controlNames(1)), ToolStripDropDownItem)
                            aDropDownItem.ToolTipText = aDropDownItem.ToolTipText.Replace("Payment Plan", paymentLabel(0).Text)
                            aDropDownItem.ToolTipText = aDropDownItem.ToolTipText.Replace("payment plan", paymentLabel(0).Text.ToLower)
                        End If

                    Catch ex As Exception

                    End Try
                ElseIf currentControl.ControlType = "ToolStripButton" Then
                    Try
                        Dim controlNames() As String = Split(currentControl.ControlName, "|")
                        If currentControl.TextReplacement.Trim.Length > 0 Then CType(CType(theControl, ToolStrip).Items(controlNames(0)), ToolStripButton).Text = currentControl.TextReplacement
                        If currentControl.Hidden Then CType(CType(theControl, ToolStrip).Items(controlNames(0)), ToolStripButton).Visible = Not currentControl.Hidden
                        Dim paymentLabel As List(Of Control) = PersistText.FindControl(p, "lblReplacePaymentPlanWithThisText")
                        If paymentLabel.Count > 0 Then
                            Dim aButton As ToolStripButton = CType(CType(theControl, ToolStrip).Items(controlNames(0)), ToolStripButton)
                            aButton.ToolTipText = aButton.ToolTipText.Replace("Payment Plan", paymentLabel(0).Text)
                            aButton.ToolTipText = aButton.ToolTipText.Replace("payment plan", paymentLabel(0).Text.ToLower)
                        End If
                    Catch ex As Exception
                    End Try
                ElseIf currentControl.ControlType = "ToolStripSeparator" Then
                    ' A missing item, or a located control that is not a ToolStrip, is
                    ' skipped and the remaining records are still applied.
                    Try
                        If currentControl.TextReplacement.Trim.Length > 0 Then TryCast(theControl, ToolStrip).Items(currentControl.ControlName).Text = currentControl.TextReplacement
                        If currentControl.Hidden Then TryCast(theControl, ToolStrip).Items(currentControl.ControlName).Visible = Not currentControl.Hidden
                    Catch ex As Exception
                    End Try
                Else
                    If currentControl.TextReplacement.Trim.Length > 0 Then theControl.Text = currentControl.TextReplacement
                    If currentControl.Hidden Then
                        theControl.Visible = Not currentControl.Hidden
                        ' The height is not stored anywhere, so showing the group box again
                        ' needs an explicit height as well as Visible.
                        If TypeOf theControl Is UltraGroupBox Then theControl.Height = 0
                    End If
                End If
            End If
        Next

    End Sub

End Class
