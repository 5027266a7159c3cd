' Hosts a recurrence editor dialog for an IRecurrence parent. The constructor stores the parent,
' and the ucRecurrence control is built from it on first access, docked to fill pnlBase. On OK the
' control validates its input, and any problem text is shown while the dialog stays open.
' Otherwise the control saves, and its result is exposed through Recurrence with DialogResult OK.
Imports FENRIZA.Court.Business

Public Class frmRecurrence
    Private _Recurrence As cRecurrence = Nothing
    Private _ParentItem As IRecurrence = Nothing
    ''' <summary>
    ''' Defaults to True and is passed to the control's SaveRecurrence when OK is pressed.
    ''' </summary>
    Private _SaveRecurrence As Boolean = True
    Private _ucRecurrence As ucRecurrence = Nothing
    Public Sub New(ByVal pParent As IRecurrence)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        ParentItem = pParent
    End Sub

#Region " Public Property "
    Public Property Recurrence() As cRecurrence
        Set(ByVal value As cRecurrence)
            _Recurrence = value
        End Set
        Get
            Return _Recurrence
        End Get
    End Property
    Private Property ParentItem() As IRecurrence
        Set(ByVal value As IRecurrence)
            _ParentItem = value
        End Set
        Get
            Return _ParentItem
        End Get
    End Property
    Public Property SaveRecurrence() As Boolean
        Set(ByVal value As Boolean)
            _SaveRecurrence = value
        End Set
        Get
            Return _SaveRecurrence
        End Get
    End Property
    Public ReadOnly Property RecurrenceControl() As ucRecurrence
        Get
            ' Built once, on first read. ParentItem must already be set, which the constructor
            ' ensures.
            If _ucRecurrence Is Nothing Then
                _ucRecurrence = New ucRecurrence(ParentItem)
                Me.pnlBase.Controls.Add(_ucRecurrence)
                _ucRecurrence.Dock = DockStyle.Fill
            End If
            Return _ucRecurrence
        End Get
    End Property
#End Region
    Private Sub frmRecurrence_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the result on dispose, so callers must read Recurrence before they dispose the
        ' dialog.
        Recurrence = Nothing
    End Sub
    Private Sub frmRecurrence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RecurrenceControl.Visible = True
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sFailed As String
        sFailed = RecurrenceControl.ValidateRecurrence
        ' An empty string means validation passed.
        If sFailed.Length > 0 Then
            MessageBox.Show(sFailed, "Problems With Recurrence", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Recurrence = RecurrenceControl.SaveRecurrence(Me.SaveRecurrence)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes a modally shown dialog without touching Recurrence.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
