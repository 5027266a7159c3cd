' Subscribes to a parent FENRIZAForm's ReadOnlyChanged on Load and ParentChanged, and copies the
' form's value into its own ReadOnly, which raises ReadOnlyChanged when the value changes. At run
' time it records directly added children whose type name contains "infragistics", and any
' ToolStrips. At teardown it disposes the former and unhooks _toolstripHandler from the drop-down
' items of the latter. Because it derives from ReleaserControl, each child addition also runs the
' static Infragistics cleaning.
Imports System.Windows.Forms
Imports Core = FENRIZA.Core

''' <summary>
''' Follows the ReadOnly state of a parent FENRIZAForm and, at teardown, disposes the
''' Infragistics controls and detaches the ToolStrip handlers it tracked.
''' </summary>
Public Class FENRIZAUserControl
    Inherits FENRIZA.DradaNo.CleaningServices.ReleaserControl

    ''' <summary>
    ''' Raised only by the ReadOnly setter, and only when the value actually changes.
    ''' </summary>
    Public Event ReadOnlyChanged(ByVal sender As Object, ByVal e As EventArgs)

#Region "Control Fields"
    Protected _ReadOnly As Boolean = False
    Protected _AllowPersistUI As Boolean = True
    ''' <summary>
    ''' Handler detached from tracked drop-down items at disposal; RemoveToolStripEventHandlers
    ''' walks the items only while this is non-Nothing, and clears it afterwards.
    ''' </summary>
    Protected _toolstripHandler As ToolStripItemClickedEventHandler = Nothing
#End Region

#Region "Control Properties"
    <System.ComponentModel.Description("Allows persistance of subcontrols on this Control or not"), _
    System.ComponentModel.Category("FENRIZA"), _
    System.ComponentModel.DefaultValue(True)> _
    Public Overridable Property AllowPersistUI() As Boolean
        Get
            Return Me._AllowPersistUI
        End Get
        Set(ByVal value As Boolean)
            Me._AllowPersistUI = value
        End Set
    End Property

    <System.ComponentModel.Description("Make Control Read only or not"), _
    System.ComponentModel.Category("FENRIZA"), _
    System.ComponentModel.DefaultValue(False)> _
    Public Overridable Property [ReadOnly]() As Boolean
        Get
            Return Me._ReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' Comparing first means that assigning the current value raises nothing, so when
            ' OnReadOnlyChange copies an unchanged form value, no event follows.
            If value <> Me._ReadOnly Then
                Me._ReadOnly = value
                RaiseEvent ReadOnlyChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Shadows hides rather than overrides, so this check only applies when Visible is
            ' set through a FENRIZAUserControl reference.
            If Not Me.Disposing AndAlso Not Me.IsDisposed Then
                MyBase.Visible = value
            End If
        End Set
    End Property
#End Region

#Region "Control Event Handlers"
    ''' <summary>
    ''' Detaches from the parent FENRIZAForm, then disposes the tracked Infragistics controls. When
    ''' disposal goes through Dispose(True), this runs after RemoveToolStripEventHandlers, because
    ''' the base Dispose raises Disposed.
    ''' </summary>
    Private Sub FENRIZAUserControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Me.ParentForm IsNot Nothing AndAlso TypeOf Me.ParentForm Is FENRIZAForm Then
            RemoveHandler DirectCast(Me.ParentForm, FENRIZAForm).ReadOnlyChanged, AddressOf OnReadOnlyChange
        End If
        Me.DisposeInfragisticsObjects()
    End Sub

    ''' <summary>
    ''' Public so a caller can detach this control from a given form explicitly, for instance when
    ''' ParentForm no longer leads to it; a Nothing form is ignored.
    ''' </summary>
    Public Sub RemoveHanelders(ByVal parentFENRIZAForm As FENRIZAForm)
        If parentFENRIZAForm IsNot Nothing Then
            RemoveHandler parentFENRIZAForm.ReadOnlyChanged, AddressOf OnReadOnlyChange
        End If
    End Sub

    Private Sub FENRIZAUserControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Removing before adding keeps at most one subscription, since Load and ParentChanged can
        ' both run for the same form.
        If Me.ParentForm IsNot Nothing AndAlso TypeOf Me.ParentForm Is FENRIZAForm Then
            With DirectCast(Me.ParentForm, FENRIZAForm)
                RemoveHandler .ReadOnlyChanged, AddressOf OnReadOnlyChange
                AddHandler .ReadOnlyChanged, AddressOf OnReadOnlyChange
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies the form's ReadOnly into this control's property; a derived override that does not
    ''' call this loses the sync.
    ''' </summary>
    Protected Overridable Sub OnReadOnlyChange(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.ParentForm IsNot Nothing AndAlso TypeOf Me.ParentForm Is FENRIZAForm Then
            With DirectCast(Me.ParentForm, FENRIZAForm)
                Me.ReadOnly = .ReadOnly

            End With
        End If
    End Sub

    Private Sub FENRIZAUserControl_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        ' The disposal checks stop a parent change during teardown from subscribing again after
        ' the Disposed handler has detached.
        If Me.ParentForm IsNot Nothing AndAlso TypeOf Me.ParentForm Is FENRIZAForm AndAlso Not Me.IsDisposed AndAlso Not Me.Disposing Then
            With DirectCast(Me.ParentForm, FENRIZAForm)
                RemoveHandler .ReadOnlyChanged, AddressOf OnReadOnlyChange
                AddHandler .ReadOnlyChanged, AddressOf OnReadOnlyChange
            End With
        End If
    End Sub

#End Region

#Region "Control Methods"
#Region "Methods called specifically by forms"

#End Region

#Region "Cleanup methods"

    ''' <summary>
    ''' Disposes each tracked control that is present and not yet disposed, ignoring any exception
    ''' it throws, then drops the list, so a second call does nothing.
    ''' </summary>
    Public Sub DisposeInfragisticsObjects()
        If Me.infragisticsControls IsNot Nothing Then
            For Each infGrid As Control In Me.infragisticsControls
                If infGrid IsNot Nothing AndAlso Not infGrid.IsDisposed Then
                    Try
                        infGrid.SuspendLayout()
                        infGrid.Dispose()
                    Catch

                    End Try
                End If
            Next
            Me.infragisticsControls.Clear()
            Me.infragisticsControls = Nothing
        End If
    End Sub

    Private Sub FENRIZAControl_ControlAdded(sender As Object, e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If Me.DesignMode = False Then
            ' Applies only outside design mode and only to direct children. The full type name is
            ' lowercased first, so Infragistics.Win.UltraWinGrid.UltraGrid matches. A ToolStrip is
            ' tracked only when the first test fails.
            If e.Control IsNot Nothing AndAlso e.Control.GetType().FullName.ToLower().Contains("infragistics") Then
                Me.infragisticsControls.Add(e.Control)
            ElseIf TypeOf e.Control Is ToolStrip Then
                Me.toolstripControls.Add(TryCast(e.Control, ToolStrip))
            End If
        End If
    End Sub

    Private infragisticsControls As New List(Of Control)
    Private toolstripControls As New List(Of ToolStrip)

    ''' <summary>
    ''' Walks the top-level items of each tracked ToolStrip; drop-down buttons and menu items
    ''' recurse into their drop-downs, and other item kinds are skipped. The list is then cleared
    ''' and set to Nothing, so repeat calls do nothing.
    ''' </summary>
    Public Sub RemoveToolStripEventHandlers()
        If Me.toolstripControls IsNot Nothing Then
            If Me._toolstripHandler IsNot Nothing Then
                For Each control As ToolStrip In Me.toolstripControls
                    For Each item As ToolStripItem In control.Items
                        If TypeOf item Is ToolStripDropDownButton Then
                            RemoveHandlersFromSubitem(TryCast(item, ToolStripDropDownButton))
                        ElseIf TypeOf item Is ToolStripMenuItem Then
                            RemoveHandlersFromSubitem(TryCast(item, ToolStripMenuItem))
                        End If
                    Next
                Next
            End If
            Me._toolstripHandler = Nothing
            Me.toolstripControls.Clear()
            Me.toolstripControls = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Depth first: nested menu items are detached before this item. Only ToolStripMenuItem
    ''' children are followed; other drop-down item kinds are not visited.
    ''' </summary>
    Private Sub RemoveHandlersFromSubitem(ByVal subitem As ToolStripMenuItem)
        If subitem IsNot Nothing Then
            For Each item As ToolStripItem In subitem.DropDownItems
                If TypeOf item Is ToolStripMenuItem Then
                    RemoveHandlersFromSubitem(TryCast(item, ToolStripMenuItem))
                End If
            Next
            RemoveHandler subitem.DropDownItemClicked, Me._toolstripHandler
        End If
    End Sub

    Private Sub RemoveHandlersFromSubitem(ByVal subitem As ToolStripDropDownButton)
        If subitem IsNot Nothing Then
            For Each item As ToolStripItem In subitem.DropDownItems
                If TypeOf item Is ToolStripMenuItem Then
                    RemoveHandlersFromSubitem(TryCast(item, ToolStripMenuItem))
                End If
            Next
            RemoveHandler subitem.DropDownItemClicked, Me._toolstripHandler
        End If
    End Sub

    ''' <summary>
    ''' Detaches the dock container first, ignoring errors. It then empties every toolbar's Tools,
    ''' disposes the Toolbars and Tools collections, and finally disposes the manager; a Nothing
    ''' manager is skipped.
    ''' </summary>
    Public Sub DisposeToolbars(ByVal toolbarmanager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager)
        If toolbarmanager IsNot Nothing Then
            Try
                toolbarmanager.DockWithinContainer = Nothing
            Catch
            End Try
            Dim toolBarenumerator As Infragistics.Win.UltraWinToolbars.ToolbarsCollection.ToolbarEnumerator = toolbarmanager.Toolbars.GetEnumerator
            While toolBarenumerator.MoveNext
                Dim currentToolbar As Infragistics.Win.UltraWinToolbars.UltraToolbarBase = toolBarenumerator.Current
                currentToolbar.Tools.Clear()
            End While
            toolbarmanager.Toolbars.Dispose()
            toolbarmanager.Tools.Dispose()
            toolbarmanager.Dispose()
        End If
        toolbarmanager = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' ToolStrip handlers are removed before base disposal, which raises Disposed and so runs the
    ''' Infragistics cleanup afterwards.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Me.RemoveToolStripEventHandlers()
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
