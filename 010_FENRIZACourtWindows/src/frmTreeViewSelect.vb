' Shows a tree built from a collection as a modal pick dialog and hands the chosen item back
' through Selection and DialogResult. The collection, tree field and display field come in through
' the constructor, and the two delimiters can be set through properties before the form loads.
' These values sit in fields until the Load handler builds the tree control from them. After that,
' each property setter also pushes its new value straight into the live control. A selection event
' from the tree, or the OK button with a tagged node selected, stores the item and sets
' DialogResult to OK; Cancel, or OK with nothing usable selected, sets Cancel.
#Region "Directives"

Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.FENRIZATreeView

#End Region

Public Class frmTreeViewSelect
    Inherits FENRIZA.DradaNo.FENRIZAForm

   
    Private mcBaseCollection As IPTGBaseClassCollection
    Private msTreeViewField As String = String.Empty
    Private msDisplayField As String = String.Empty
    ''' <summary>
    ''' Defaults used by the tree control when no delimiter is set before Load; a value set after
    ''' Load is forwarded to the control by the property setter.
    ''' </summary>
    Private msTreeFieldDelimiter As String = "."
    Private msTreeNodesDelimiter As String = ";"

    ''' <summary>
    ''' Stays Nothing until the Load handler runs, so every setter and RebuildTree check it before
    ''' use.
    ''' </summary>
    Protected WithEvents mucTreeView As FENRIZATreeView

    ''' <summary>
    ''' Stays Nothing until a selection event or the OK button stores an item.
    ''' </summary>
    Private mcSelection As FENRIZABaseClassItem


    ''' <summary>
    ''' Private, so outside code must use the three-argument constructor that supplies the
    ''' collection and both field names.
    ''' </summary>
    Private Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


    Public Sub New(ByRef pcFENRIZABaseCollection As IPTGBaseClassCollection, _
                    ByVal psTreeField As String, _
                    ByVal psDisplayField As String)

        MyBase.new()
        InitializeComponent()

        Me.mcBaseCollection = pcFENRIZABaseCollection
        Me.msTreeViewField = psTreeField
        Me.msDisplayField = psDisplayField

      
    End Sub
    Public Property TreeFieldDelimiter() As String
        Get
            Return msTreeFieldDelimiter
        End Get
        Set(ByVal value As String)
            msTreeFieldDelimiter = value

            ' Before Load there is no control yet; the stored value is applied when Load creates
            ' it.
            If Not (mucTreeView Is Nothing) Then
                mucTreeView.TreeFieldDelimiter = msTreeFieldDelimiter
            End If
        End Set
    End Property

    Public Property TreeNodesDelimiter() As String
        Get
            Return msTreeNodesDelimiter
        End Get

        Set(ByVal value As String)
            msTreeNodesDelimiter = value

            If Not (mucTreeView Is Nothing) Then
                mucTreeView.TreeNodesDelimiter = msTreeNodesDelimiter
            End If
        End Set
    End Property

    Public Property BaseCollection() As IPTGBaseClassCollection
        Get
            Return mcBaseCollection
        End Get

        Set(ByVal Value As IPTGBaseClassCollection)
            mcBaseCollection = Value

            If Not mucTreeView Is Nothing Then
                mucTreeView.BaseCollection = mcBaseCollection
            End If
        End Set
    End Property

    Public Property TreeViewField() As String
        Get
            Return msTreeViewField
        End Get

        Set(ByVal value As String)
            msTreeViewField = value

            If Not mucTreeView Is Nothing Then
                mucTreeView.TreeField = msTreeViewField
            End If
        End Set
    End Property

    Public Property DisplayField() As String
        Get
            Return msDisplayField
        End Get

        Set(ByVal value As String)
            msDisplayField = value

            If Not mucTreeView Is Nothing Then
                mucTreeView.DisplayField = value
            End If
        End Set
    End Property

    Public ReadOnly Property Selection() As FENRIZABaseClassItem
        Get
            Return mcSelection
        End Get
    End Property

    ''' <summary>
    ''' Does nothing before Load, and errors from the tree control are shown rather than thrown to
    ''' the caller.
    ''' </summary>
    Public Sub RebuildTree()
        Try

            If Not mucTreeView Is Nothing Then
                mucTreeView.RebuildTree()
            End If

        Catch ex As Exception
            Call ShowError(ex, "")
        End Try
    End Sub

    Private Sub frmTreeViewSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Me.Text = "List Selection"

            ' Built here rather than in the constructor, so property values set between
            ' construction and showing the form are the ones the tree uses.
            mucTreeView = New FENRIZATreeView(BaseCollection, TreeViewField, DisplayField)
            mucTreeView.TreeFieldDelimiter = msTreeFieldDelimiter
            mucTreeView.TreeNodesDelimiter = msTreeNodesDelimiter
            ' The mouse double-click handler finds the tree control by this name, so the two must
            ' match.
            mucTreeView.Name = "ucTreeView"
            Me.Controls.Add(mucTreeView)
            ' Fill docking plus BringToFront makes the tree use the space left by the other docked
            ' controls.
            mucTreeView.Dock = DockStyle.Fill
            mucTreeView.BringToFront()

            If Not mucTreeView Is Nothing Then
                mucTreeView.Dock = DockStyle.Fill
                mucTreeView.BringToFront()
            End If

        Catch ex As Exception
            Call ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog, so a selection in the tree ends
    ''' the dialog with the item already stored.
    ''' </summary>
    Private Sub SelectionMade(ByRef sender As Object, ByRef e As SelectionMadeEventArgs) Handles mucTreeView.SelectionMade
        Try

            mcSelection = e.Selection
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            Call ShowError(ex, "")
        End Try
    End Sub

    Private Sub frmTreeViewSelect_MouseDoubleClick( _
                ByVal sender As Object, _
                ByVal e As System.Windows.Forms.MouseEventArgs) _
                Handles Me.MouseDoubleClick

        Try
            Dim loPoint As Point
            loPoint = New Point(e.X, e.Y)

            ' The mouse coordinates are in the form's client space, which is what GetChildAtPoint
            ' expects; a click on empty form area returns Nothing and is ignored.
            Dim loCtrl As Control = Me.GetChildAtPoint(loPoint)
            If Not loCtrl Is Nothing Then
                If loCtrl.Name = "ucTreeView" Then
                    mucTreeView.ucTreeView_MouseDoubleClick(sender, e)
                End If
            End If

        Catch ex As Exception
            Call ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            Call ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' Every link from control to node Tag is checked, so OK with no node selected, or with
            ' a node that has no Tag, returns Cancel and leaves Selection as it was.
            If (Not mucTreeView Is Nothing) AndAlso (Not mucTreeView.BaseTree Is Nothing) AndAlso _
                (Not mucTreeView.BaseTree.SelectedNode Is Nothing) AndAlso (Not mucTreeView.BaseTree.SelectedNode.Tag Is Nothing) Then

                ' If the Tag cannot be converted to FENRIZABaseClassItem, the error is shown and
                ' the dialog stays open.
                mcSelection = mucTreeView.BaseTree.SelectedNode.Tag
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        Catch ex As Exception
            Call ShowError(ex, "")
        End Try

    End Sub
End Class
