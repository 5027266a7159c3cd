' Wraps a single-field audit control in a form, passing table name, field name and data source
' straight through to it. The control is created on first use of SingleAuditControl, so properties
' set before the form loads land on the same instance that Load later docks into the panel. Load
' also reveals the translation checkboxes only when the field's lookup definition supports them.
' Each checkbox change is pushed to the control, and the control is disposed together with the
' form.
Imports FENRIZA.Court.Business

Public Class frmSingleFieldAuditView

#Region "Properties"

    Public Property TranslateIDs() As Boolean
        Get
            Return Me.chkPerformID.Checked
        End Get
        Set(ByVal value As Boolean)
            Me.chkPerformID.Checked = value
            ' Also set directly, since the CheckStateChanged handler only fires when the checked
            ' state actually changes.
            Me.SingleAuditControl.TranslationEnabled = value
        End Set

    End Property

    Public Property TableName() As String
        Get
            Return Me.SingleAuditControl.TableName
        End Get
        Set(ByVal value As String)
            Me.SingleAuditControl.TableName = value
        End Set
    End Property

    Public Property FieldName() As String
        Get
            Return SingleAuditControl.FieldName
        End Get
        Set(ByVal value As String)
            SingleAuditControl.FieldName = value
        End Set
    End Property

    Protected _SingleAuditControl As ucAuditSingleField = Nothing
    Public ReadOnly Property SingleAuditControl() As ucAuditSingleField
        Get
            ' Lazy creation lets callers set TableName, FieldName or DataSource before Load
            ' without a null control.
            If _SingleAuditControl Is Nothing Then
                _SingleAuditControl = New ucAuditSingleField
            End If
            Return _SingleAuditControl
        End Get

    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Property for setting the Audit Tree Source
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Property DataSource() As Object
        Get
            Return SingleAuditControl.DataSource
        End Get

        Set(ByVal Value As Object)

            SingleAuditControl.DataSource = Value

        End Set
    End Property

#End Region

    Private Sub frmViewAuditTree_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Reads the backing field rather than the property so that a control never requested is
        ' not created just to be disposed.
        If Not Me._SingleAuditControl Is Nothing Then
            Me._SingleAuditControl.Dispose()
        End If

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles keyboard shortcuts in the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub frmViewAuditTree_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim kKeys As Keys = e.KeyData

        Select Case kKeys
            Case CourtKeys.RefreshScreen
        End Select
    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' On form load, add the audit control and show the translation options
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub frmViewAuditTree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.SingleAuditControl.Dock = DockStyle.Fill

        Me.pnlAudit.Controls.Add(Me.SingleAuditControl)


        ' Both names are needed to find the field's lookup definition; without them the checkboxes
        ' stay in their designer visibility.
        If Me.TableName <> "" AndAlso Me.FieldName <> "" Then

            Dim fd As cFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(Me.FieldName, Me.TableName)
            If Not fd Is Nothing AndAlso fd.LookupDisplayField <> "" Then
                chkPerformID.Visible = True
                ' The description option appears only when a distinct, non-empty description field
                ' exists. For example, display "Code" with description "Name" shows both boxes,
                ' while display "Name" with description "Name" shows only the translate box.
                If fd.LookupDisplayField <> fd.LookupDescriptionField _
                AndAlso fd.LookupDescriptionField <> "" Then
                    chkWithDescription.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub chkPerformID_CheckStateChanged(sender As Object, e As EventArgs) Handles chkPerformID.CheckStateChanged

        Me.SingleAuditControl.TranslationEnabled = Me.chkPerformID.Checked


    End Sub
    Private Sub chkWithDescription_CheckStateChanged(sender As Object, e As EventArgs) Handles chkWithDescription.CheckStateChanged

        Me.SingleAuditControl.ShowDescription = Me.chkWithDescription.Checked


    End Sub
End Class
