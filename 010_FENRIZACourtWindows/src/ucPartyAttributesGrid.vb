' Shows one party's attribute records in a flex grid, one row per attribute, with columns built
' from the field defaults stored for tblPartyAttribute. LoadPartyAttributes builds the columns
' first and then fills the rows. Each row keeps its attribute object in UserData, and the edit,
' add and delete handlers read that object back. A cell edit writes the field and saves at once.
' Adding a grid row creates and saves a new attribute, and deleting asks for confirmation before
' it deletes the record and removes the row.
#Region "Imports"
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

#End Region

Public Class ucPartyAttributesGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC


    ''' <summary>
    ''' Kept so SetupFgUsingFieldDefaults can build the party-name lookup from this party's names.
    ''' </summary>
    Private Property _party As cParty
    Public Sub New(ByRef pcParty As cParty)
        ' The base control receives the party's attribute collection, which PartyAttributes then
        ' exposes through ClassObject.
        MyBase.New(pcParty.PartyAttributes)
        InitializeComponent()
        _party = pcParty
    End Sub
    ''' <summary>
    ''' Typed view of the base ClassObject; BindData and AfterAddRow both go through it, so
    ''' assigning a new collection changes what later loads and new rows use.
    ''' </summary>
    Public Property PartyAttributes() As cPartyAttributes
        Get
            Return MyBase.ClassObject
        End Get
        Set(ByVal attributes As cPartyAttributes)
            MyBase.ClassObject = attributes
        End Set
    End Property
    Private Sub ucCasePartyAttributesGrid_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' This is applied only on Load, so changing ReadOnly later has no effect here. Per-column
        ' AllowEditing from the field defaults still applies on top of it.
        fgPartyAttributes.AllowEditing = Not ([ReadOnly])
    End Sub
    Private Sub ucCasePartyAttributesGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyData
            Case Keys.Enter

                ' Enter is sent on as a Tab keystroke, and marking it handled stops the original
                ' Enter from being processed further.
                SendKeys.Send("{Tab}")
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Columns must exist before BindData, because RefreshRow fills only the columns that are
    ''' present. Neither step clears the grid, so each call adds columns and rows on top of the
    ''' existing ones.
    ''' </summary>
    Public Sub LoadPartyAttributes()

        SetupFgUsingFieldDefaults()

        BindData()

    End Sub
    Public Overrides Sub DeleteCurrentEntry()
        ' If there is no current row (-1), or the row carries no attribute in UserData, the
        ' warning is shown instead of a delete.
        If fgPartyAttributes.Row >= 0 AndAlso Not fgPartyAttributes.Rows(fgPartyAttributes.Row).UserData Is Nothing Then
            Call DeleteAttributeRow()
        Else
            Call MessageBox.Show("Please select an item to delete.", "Party Attributes", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub DeleteAttributeRow()
        Try
            ' DirectCast throws if UserData holds another type, and the Catch below reports that
            ' error.
            Dim pca As cPartyAttribute = DirectCast(fgPartyAttributes.Rows(fgPartyAttributes.RowSel).UserData, cPartyAttribute)
            If pca Is Nothing Then
                Return
            End If

            If MessageBox.Show("Do you want to delete the current party attribute selection?", "Court", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' The record is deleted before its row is removed, so if Delete throws, the row stays
            ' in place and the error is shown.
            pca.Delete(True)
            fgPartyAttributes.RemoveItem(fgPartyAttributes.RowSel)
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' The column name is the field name, and RefreshRow and AfterEdit later use that name to look
    ''' up the matching attribute field.
    ''' </summary>
    Private Function AddColumnForFieldDefault(ByVal fd As cFieldDefault) As C1.Win.C1FlexGrid.Column
        Dim col As C1.Win.C1FlexGrid.Column = fgPartyAttributes.Cols.Add
        col.AllowEditing = Not (fd.FieldReadOnly)
        col.Visible = fd.FieldVisible
        col.Caption = fd.FieldQuestion
        col.Name = fd.FieldName
        col.DataType = fd.GetFieldTypeDataType
        col.Format = fd.FieldFormat
        Return col
    End Function

    Private Sub SetupFgUsingFieldDefaults()
        ' If this table has no field defaults, no data columns are added and bound rows show no
        ' values.
        Dim FieldDefaults As cFieldDefaults = CourtGlobal.Globals.FieldDefaults_GetByTablename("tblPartyAttribute")
        If FieldDefaults IsNot Nothing AndAlso FieldDefaults.Count > 0 Then

            ' Sorting by DisplayOrder makes the left-to-right column order follow that setting.
            Dim fd As List(Of FENRIZA.Court.Business.cFieldDefault) = _
              (From fd_ As cFieldDefault In FieldDefaults Order By fd_.DisplayOrder).ToList

            If fd IsNot Nothing AndAlso fd.Count > 0 Then
                For Each fld As cFieldDefault In fd
                    Dim col As C1.Win.C1FlexGrid.Column = AddColumnForFieldDefault(fld)
                    ' Each field gets its own style, named after the field.
                    Dim style As C1.Win.C1FlexGrid.CellStyle = fgPartyAttributes.Styles.Add(fld.FieldName)
                    If fld.FieldReadOnly Then
                        style.ForeColor = Color.Gray
                    End If
                    style.DataType = fld.GetFieldTypeDataType
                    style.Format = fld.FieldFormat
                    If style.DataType Is GetType(Boolean) Then
                        style.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter 'setting this to a boolean flips the cell making the text appear verticle

                    End If

                    ' The party-name column shows each name's DisplayName in place of its ID. Key
                    ' 0 maps to an empty string, so an unset ID shows blank. Party name IDs must
                    ' be unique and nonzero here, because Hashtable.Add throws on a repeated key.
                    If String.Equals(col.Name, "partynameid", StringComparison.CurrentCultureIgnoreCase) Then
                        Dim dmap As New Hashtable
                        dmap.Add(0, String.Empty)
                        For Each name As cPartyName In _party.PartyNames
                            dmap.Add(name.PartyNameID, name.DisplayName)
                        Next
                        style.DataMap = dmap

                    Else
                        Call CourtGlobal.SetCellStyleComboItemsForFieldDefault(fld, style)
                    End If

                    col.Style = style
                Next
            End If
        End If
    End Sub

    Private Sub ClearGrid()
        If fgPartyAttributes IsNot Nothing AndAlso Not fgPartyAttributes.IsDisposed AndAlso Not fgPartyAttributes.Disposing Then
            For i As Integer = 0 To fgPartyAttributes.Rows.Count - 1
                fgPartyAttributes.Rows(i).UserData = Nothing
            Next
            fgPartyAttributes.Rows.Count = fgPartyAttributes.Rows.Fixed
        End If
    End Sub
    Private Sub BindData()

        ' Rows are appended after any rows already in the grid.
        For Each att As FENRIZA.Court.Business.cPartyAttribute In Me.PartyAttributes
            Dim row As C1.Win.C1FlexGrid.Row = Me.fgPartyAttributes.Rows.Add
            row.UserData = att
            Me.RefreshRow(row)
        Next
        fgPartyAttributes.AutoSizeCols()
    End Sub
    Private Sub RefreshRow(ByVal row As C1.Win.C1FlexGrid.Row)
        If row IsNot Nothing AndAlso Not row.UserData Is Nothing Then
            Dim att As cPartyAttribute = TryCast(row.UserData, cPartyAttribute)
            If att IsNot Nothing Then
                For Each col As C1.Win.C1FlexGrid.Column In fgPartyAttributes.Cols
                    ' Column 0 is never filled from the attribute.
                    If col.Index = 0 Then Continue For
                    If att.FieldExists(col.Name) Then
                        Dim val As Object = att.FieldByName(col.Name)
                        ' A Date equal to Nothing (DateTime.MinValue) is shown as an empty cell
                        ' rather than as that date.
                        If TypeOf val Is Date AndAlso CDate(val) = Nothing Then
                            val = Nothing
                        End If
                        row.Item(col.Index) = val
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub fgPartyAttributes_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPartyAttributes.AfterEdit
        If fgPartyAttributes IsNot Nothing AndAlso Not fgPartyAttributes.IsDisposed AndAlso Not fgPartyAttributes.Disposing Then
            ' Header rows and indexes past the end are ignored.
            If e.Row >= fgPartyAttributes.Rows.Fixed AndAlso e.Row < fgPartyAttributes.Rows.Count Then
                Dim col As String = fgPartyAttributes.Cols(e.Col).Name
                Dim row As C1.Win.C1FlexGrid.Row = fgPartyAttributes.Rows(e.Row)
                If row IsNot Nothing AndAlso Not row.UserData Is Nothing Then
                    Dim att As cPartyAttribute = TryCast(row.UserData, cPartyAttribute)
                    If att IsNot Nothing Then
                        If att.FieldExists(col) Then
                            ' Each edit is saved at once. If saving fails, the error is shown and
                            ' the field is put back to its previous value.
                            Dim oldVal As Object = att.FieldByName(col)
                            Try
                                att.FieldByName(col) = row.Item(e.Col)
                                att.Save()
                            Catch ex As Exception
                                att.FieldByName(col) = oldVal
                                Call CourtGlobal.ShowError(ex, "")
                            End Try
                            ' The row is refreshed after either outcome, so the cell shows what
                            ' the attribute now holds: the saved value or the restored one.
                            Me.RefreshRow(row)
                        End If
                    End If
                End If
                ' Only the edited column is resized.
                fgPartyAttributes.AutoSizeCols(e.Col, e.Col, 0)
            End If
        End If

    End Sub

    Private Sub fgPartyAttributes_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPartyAttributes.AfterAddRow
        Try
            ' A blank record is saved as soon as a row is added. If CreateNew or Save throws, the
            ' row keeps no UserData, so later edits are not saved and a delete shows the warning.
            Dim att = Me.PartyAttributes.CreateNew
            att.Save()
            fgPartyAttributes.Rows(e.Row).UserData = att
            RefreshRow(fgPartyAttributes.Rows(e.Row))

        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

End Class
