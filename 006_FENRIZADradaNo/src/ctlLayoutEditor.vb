' A user control for editing Infragistics grid layouts: Display binds a DataSet to LayoutGrid
' first and then loads layout XML into it. The LayoutXML getter writes the grid's current layout
' back out as a new XmlDocument. Clicking a cell or header in LayoutGrid puts the matching column
' object from DisplayLayout.Bands into PropertyGrid1, so property edits made there are captured
' the next time LayoutXML is read. LayoutColumnChooser clicks instead show the clicked cell or its
' header's column.
Imports Infragistics.Win.UltraWinGrid
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms
''' <summary>
''' Editor For Grid Layouts (Infragistics Only)
''' </summary>
<Description("Editor For Grid Layouts (Infragistics Only)")> _
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(ctlLayoutEditor), "TableColumnEdit.bmp")> _
Public Class ctlLayoutEditor
    Inherits UserControl

    ''' <summary>
    ''' Holds the last layout set or read; each get replaces it with a fresh snapshot of the grid,
    ''' so the grid, not this field, holds the current layout.
    ''' </summary>
    Private _layoutXml As Xml.XmlDocument
    Private _DSData As DataSet
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub Display(ByVal pSourceXML As System.Xml.XmlDocument, ByVal psSourceData As DataSet)
        Me.SourceDataSet = psSourceData 'We have to have data first or else the grid will clear out the XML settings, as it does not know what to save
        Me.LayoutXML = pSourceXML  'reload the layout data
        ' Runs last, so it also overrides whatever header click behaviour the loaded XML
        ' specified; clicking a header selects the column rather than performing its default
        ' action.
        LayoutGrid.DisplayLayout.Override.HeaderClickAction = _
             HeaderClickAction.Select
    End Sub

    Public Property LayoutXML() As System.Xml.XmlDocument
        Get
            'only put it out from the grid when it is grabbed
            Using mstream As New MemoryStream
                ' All property categories are saved, so every layout setting the grid holds ends
                ' up in the returned document.
                LayoutGrid.DisplayLayout.SaveAsXml(mstream, PropertyCategories.All)
                Dim newlayoutXML As New Xml.XmlDocument
                ' Rewinds the stream after writing, otherwise Load would start reading at the end
                ' of the stream.
                mstream.Position = 0
                newlayoutXML.Load(mstream)
                mstream.Position = 0
                _layoutXml = newlayoutXML
                Return newlayoutXML
            End Using
        End Get
        Set(ByVal Value As System.Xml.XmlDocument)
            _layoutXml = Value 'use value in the setting of layout

            ' Setting Nothing only clears the field and leaves the grid's layout as it was, so a
            ' later get still returns the grid's layout.
            If Not _layoutXml Is Nothing Then
                Using ms As New MemoryStream
                    Me._layoutXml.Save(ms)
                    ms.Position = 0
                    ' Skips loading when the saved document produced no bytes.
                    If ms.Length > 0 Then
                        Me.LayoutGrid.DisplayLayout.LoadFromXml(ms)
                    End If
                End Using

                ' does not make columns editable by default (dont want that)
                LayoutGrid.DisplayLayout.Override.AllowUpdate = _
                    Infragistics.Win.DefaultableBoolean.False

                ' These selection settings are applied after loading, so they override the loaded
                ' XML. Because Display sets LayoutXML after SourceDataSet, these values win over
                ' the ones the SourceDataSet setter applies.
                LayoutGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Single

                LayoutGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
                LayoutGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None


            End If

        End Set
    End Property

    'Used for Column Choosing
    Public Property SourceDataSet() As DataSet
        Get
            Return _DSData
        End Get
        Set(ByVal Value As DataSet)
            _DSData = Value
            ' DataBind on the next line builds the bands and columns from the DataSet; a layout
            ' loaded afterwards can then map its settings onto those columns.
            LayoutGrid.DataSource = Value
            Me.LayoutGrid.DataBind()


            LayoutGrid.DisplayLayout.ColumnChooserEnabled = _
                Infragistics.Win.DefaultableBoolean.True
            LayoutGrid.DisplayLayout.Override.SelectTypeRow = SelectType.None
            LayoutGrid.DisplayLayout.Override.SelectTypeCell = SelectType.Single
        End Set
    End Property


    Private Sub LayoutGrid_AfterCellActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles LayoutGrid.AfterCellActivate
        ' Resolves the column through DisplayLayout.Bands by index, so PropertyGrid1 edits the
        ' same column object that SaveAsXml serializes.
        PropertyGrid1.SelectedObject = _
          LayoutGrid.DisplayLayout.Bands(LayoutGrid.ActiveCell.Band.Index).Columns(LayoutGrid.ActiveCell.Column.Index)
    End Sub

    Private Sub LayoutGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LayoutGrid.MouseDown
        Dim uiElement As Infragistics.Win.UIElement
        ' Hit-tests the click point, then asks the element for a cell or a header context.
        uiElement = LayoutGrid.DisplayLayout.UIElement.ElementFromPoint(New Point(e.X, e.Y))
        Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell
        cell = CType(uiElement.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)
        If Not cell Is Nothing Then
            PropertyGrid1.SelectedObject = _
                LayoutGrid.DisplayLayout.Bands(cell.Band.Index).Columns(cell.Column.Index)
        End If

        Dim header As Infragistics.Win.UltraWinGrid.ColumnHeader
        header = CType(uiElement.GetContext(GetType(Infragistics.Win.UltraWinGrid.ColumnHeader)), Infragistics.Win.UltraWinGrid.ColumnHeader)
        ' Checked after the cell, so when a header context is also found, its column is the one
        ' left in PropertyGrid1.
        If Not header Is Nothing Then
            PropertyGrid1.SelectedObject = _
                LayoutGrid.DisplayLayout.Bands(header.Band.Index).Columns(header.Column.Index)
        End If
    End Sub

    ''' <summary>
    ''' Handles MouseClick despite its name; unlike the LayoutGrid handler, it shows the clicked
    ''' cell object itself, or the header's column, rather than looking up the column by band and
    ''' index.
    ''' </summary>
    Private Sub LayoutColumnChooser_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LayoutColumnChooser.MouseClick
        Dim uiElement As Infragistics.Win.UIElement
        uiElement = LayoutColumnChooser.DisplayLayout.UIElement.ElementFromPoint(New Point(e.X, e.Y))
        If uiElement Is Nothing Then
            Return
        End If
        Dim cell As UltraGridCell
        cell = CType(uiElement.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)
        If Not cell Is Nothing Then
            PropertyGrid1.SelectedObject = cell
        End If

        Dim header As Infragistics.Win.UltraWinGrid.ColumnHeader
        header = CType(uiElement.GetContext(GetType(Infragistics.Win.UltraWinGrid.ColumnHeader)), Infragistics.Win.UltraWinGrid.ColumnHeader)
        If Not header Is Nothing Then
            PropertyGrid1.SelectedObject = header.Column
        End If
    End Sub

End Class
    
