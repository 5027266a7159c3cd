''' <summary>
''' Shows a list of code rows in a ListView and hands back the first column of the chosen row
''' through CodeSelected. The constructor only stores the captions, column names and rows. The Load
''' handler builds the columns and items from them, then hooks Application.Idle once so that an
''' empty list raises a message after the form appears. Selecting a row or pressing Cancel closes
''' the form, and Cancel sets CodeSelected to an empty string.
''' </summary>
Public Class frmChooseFromList
    Dim _codeSelected As String
    Dim _columnNames() As String = Nothing
    Dim _candidateRows As List(Of String()) = Nothing

    Public Sub New(ByVal formCaption As String, ByVal gridViewCaption As String, _
                   ByVal columnNames() As String, ByVal candidateRows As List(Of String()))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = formCaption
        Me.lblListViewCaption.Text = gridViewCaption
        _columnNames = columnNames
        _candidateRows = candidateRows
    End Sub

    Property CodeSelected() As String
        Set(ByVal value As String)
            _codeSelected = value
        End Set
        Get
            Return _codeSelected
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        CodeSelected = String.Empty
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any change of selection closes the form, even one that leaves nothing selected; in that case
    ''' CodeSelected keeps whatever value it held before.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewChoices.SelectedIndexChanged
        If (ListViewChoices.SelectedItems.Count > 0) Then
            CodeSelected = ListViewChoices.SelectedItems(0).Text
        End If
        Me.Close()
    End Sub

    Private Sub frmChoseFromList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not IsNothing(_columnNames) Then
            Me.ListViewChoices.Columns.Clear()

            For Each columnName As String In _columnNames
                Me.ListViewChoices.Columns.Add(columnName)
            Next

            ' The first column gets a fixed 150 pixels and the rest of the width is split evenly
            ' among the other columns; for example, a 450-pixel list with three columns gives
            ' columns 1 and 2 150 pixels each.
            Dim column0Width As Integer = 150
            Dim column1Width As Integer = Me.ListViewChoices.Width - column0Width
            Me.ListViewChoices.Columns(0).Width = column0Width

            ' With a single column this loop does not run.
            For i As Integer = 1 To Me.ListViewChoices.Columns.Count - 1
                Me.ListViewChoices.Columns(i).Width = CInt(column1Width / (Me.ListViewChoices.Columns.Count - 1))
            Next
        End If

        If (Not IsNothing(_candidateRows)) Then
            For Each columnValues() As String In _candidateRows
                ' Each row needs at least two values: index 0 is the item text returned as
                ' CodeSelected, index 1 is the sub-item, and any further values are not shown.
                Dim item As ListViewItem = ListViewChoices.Items.Add(columnValues(0))
                item.SubItems.Add(columnValues(1))
            Next
        End If

        AddHandler Application.Idle, AddressOf frmChoseFromList_App_Idle
    End Sub

    Public Sub frmChoseFromList_App_Idle(ByVal sender As Object, ByVal e As EventArgs)
        ' The handler removes itself on the first idle pass, so the empty-list check runs only
        ' once, after loading has finished.
        RemoveHandler Application.Idle, AddressOf frmChoseFromList_App_Idle

        If (Me.ListViewChoices.Items.Count = 0) Then
            MessageBox.Show("The list is either empty or you do not have authority to view the items.", Me.Text)
        End If
    End Sub

End Class
