' A user control that uses reflection to show metadata about one named property of an object: the
' class or table name and its description, the property's type, its DBColumn details or
' Description attribute, and the object's ID when it is a FENRIZABaseClassItem. SelectedObject and
' SelectedField feed PopulateData. PopulateData runs once in the Load handler, and after that on
' every assignment to either property, because _bLoaded is set only at the end of Load. Load also
' hooks the parent form's KeyDown for debug key combinations, and Disposed removes that hook.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.SharedRemoting.Attributes

<System.ComponentModel.Description("Shows General Information About a Database Field in a Class")> _
Public Class ucClassPropertyInfo

#Region "Constructors"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Both assignments happen while _bLoaded is still False, so nothing is displayed until the
    ''' Load handler calls PopulateData.
    ''' </summary>
    Public Sub New(ByVal pObject As Object, ByVal psField As String)
        Me.New()
        SelectedObject = pObject
        SelectedField = psField
    End Sub
#End Region

#Region "ByVal Source Control Property"
    ''' <summary>
    ''' Read only by the debug key handler, which does nothing for either key combination while this
    ''' is Nothing.
    ''' </summary>
    Protected _SourceControl As System.Windows.Forms.Control = Nothing
    <System.ComponentModel.Description("Control source (If applicable)"), _
   System.ComponentModel.Category("FENRIZA"), _
   System.ComponentModel.Browsable(False)> _
    Public Property SourceControl() As System.Windows.Forms.Control
        Get
            Return _SourceControl
        End Get
        Set(ByVal value As System.Windows.Forms.Control)
            _SourceControl = value
        End Set
    End Property
#End Region
#Region "ByVal Selected Object Property"
    Protected _SelectedObject As Object
    <System.ComponentModel.Description("Object to use for display"), _
System.ComponentModel.Category("FENRIZA"), _
System.ComponentModel.Browsable(False)> _
    Public Property SelectedObject() As Object
        Get
            Return _SelectedObject
        End Get
        Set(ByVal value As Object)
            _SelectedObject = value
            ' Before Load this only stores the value, so controls are filled once Load runs rather
            ' than during construction.
            If _bLoaded Then PopulateData()
        End Set
    End Property
#End Region
#Region "ByVal Selected Field Property"
    Protected _SelectedField As String = String.Empty
    <System.ComponentModel.Description("Field To Select from the Class to show"), _
  System.ComponentModel.Category("FENRIZA"), _
  System.ComponentModel.Browsable(False)> _
    Public Property SelectedField() As String
        Get
            Return _SelectedField
        End Get
        Set(ByVal value As String)
            _SelectedField = value
            If _bLoaded Then PopulateData()
        End Set
    End Property
#End Region

#Region "Private Methods and Functions"
    Private Sub PopulateData()
        ' A missing object or an empty field name shows placeholders, though a non-empty field
        ' name is still shown.
        If SelectedObject Is Nothing OrElse SelectedField = "" Then
            Me.txtDescription.Text = ""
            Me.txtFieldName.Text = "(N/A)"
            If SelectedField <> "" Then Me.txtFieldName.Text = SelectedField
            Me.txtType.Text = "(N/A)"
            Me.llbClassName.Text = "(N/A)"
        Else
            Dim oType As System.Type = SelectedObject.GetType
            Me.llbClassName.Text = oType.Name
            ' The FENRIZATableInfo attribute, inherited ones included, wins: the label shows its
            ' table name and the tooltip its description. Otherwise the label keeps the type name
            ' and the tooltip falls back to a Description attribute or a placeholder.
            Dim oTableInfoAttribute As FENRIZATableInfo = FENRIZALib.Shared.GetFirstInArray(oType.GetCustomAttributes(GetType(FENRIZATableInfo), True))
            If Not oTableInfoAttribute Is Nothing Then
                Me.ttpToolTip1.SetToolTip(Me.llbClassName, oTableInfoAttribute.Description)
                Me.llbClassName.Text = oTableInfoAttribute.TableName
            Else
                Dim oDescriptionAttribute As System.ComponentModel.DescriptionAttribute = FENRIZALib.Shared.GetFirstAttributeFrom(oType, GetType(System.ComponentModel.DescriptionAttribute))
                If Not oDescriptionAttribute Is Nothing Then
                    Me.ttpToolTip1.SetToolTip(Me.llbClassName, oDescriptionAttribute.Description)
                Else
                    Me.ttpToolTip1.SetToolTip(Me.llbClassName, "(No description for class)")
                End If
            End If
            Me.txtFieldName.Text = SelectedField
            Me.txtFieldName.ForeColor = Drawing.Color.Black
            ' Copies whichever tooltip text the branch above set, so the box always matches the
            ' link's tooltip.
            Me.txtTableDescription.Text = Me.ttpToolTip1.GetToolTip(Me.llbClassName)

            'Search deep down (kludge to resolve issues with inheritance)
            Dim pInfo As System.Reflection.PropertyInfo = oType.BaseType.GetProperty(SelectedField)
            If pInfo Is Nothing Then pInfo = oType.GetProperty(SelectedField)
            If pInfo Is Nothing Then
                Me.txtFieldName.ForeColor = Drawing.Color.Red
                Me.txtType.Text = "(N/A)"
                Me.txtDescription.Text = SelectedField & " was not found in class!"
            Else
                Me.txtType.Text = pInfo.PropertyType.Name
                ' Reset before the attribute check so a property without DBColumn does not keep
                ' the previous property's checkbox state.
                Me.chkOBTS.Checked = False
                Dim oAttribs As Object() = pInfo.GetCustomAttributes(GetType(DBColumn), True)
                If oAttribs.Length > 0 Then
                    Dim oDBColumnAttribute As DBColumn = CType(oAttribs(0), DBColumn)
                    If Not oDBColumnAttribute Is Nothing Then
                        Me.txtDescription.Text = oDBColumnAttribute.Description
                        Me.chkOBTS.Checked = oDBColumnAttribute.OBTS
                        ' For example, a String property with NativeType varchar and MaxLength 50
                        ' reads "String (DBType: varchar Maxlength: 50)". With MaxLength 0, the
                        ' Maxlength part is left out.
                        Me.txtType.Text &= " (DBType: " & oDBColumnAttribute.NativeType
                        If oDBColumnAttribute.MaxLength > 0 Then
                            Me.txtType.Text &= " Maxlength: " & oDBColumnAttribute.MaxLength
                        End If
                        Me.txtType.Text &= ")"

                    End If
                Else
                    ' Reached only when no DBColumn attribute exists; a plain Description
                    ' attribute is then the only source of text.
                    oAttribs = pInfo.GetCustomAttributes(GetType(System.ComponentModel.DescriptionAttribute), True)
                    If oAttribs.Length > 0 Then
                        Dim oDescAttr As System.ComponentModel.DescriptionAttribute = oAttribs(0)
                        Me.txtDescription.Text = oDescAttr.Description
                    Else
                        Me.txtDescription.Text = "(No Description Found)"
                    End If
                End If
            End If
        End If
        ' Runs after both branches, so the ID is shown even when no field is selected. TypeOf on
        ' Nothing is False, which hides the ID controls.
        If TypeOf Me.SelectedObject Is FENRIZABaseClassItem Then
            Me.lblIdFieldName.Text = DirectCast(SelectedObject, FENRIZABaseClassItem).IDFieldName
            Me.txtIdValue.Text = DirectCast(SelectedObject, FENRIZABaseClassItem).ID.ToString
            Me.lblIdFieldName.Visible = True
            Me.txtIdValue.Visible = True
        Else
            Me.lblIdFieldName.Text = ""
            Me.txtIdValue.Text = ""
            Me.lblIdFieldName.Visible = False
            Me.txtIdValue.Visible = False
        End If
    End Sub

#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Handles the control's own KeyDown and, after Load, the parent form's. The summed Keys values
    ''' equal an exact Ctrl+Shift+letter combination because their bits do not overlap. P shows
    ''' SourceControl and O shows SelectedObject in a modal grid that is disposed once it closes.
    ''' </summary>
    Private Sub ucClassPropertyInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If StaticInfo.InDebugMode AndAlso e.KeyData = Keys.Control + Keys.Shift + Keys.P AndAlso Not SourceControl Is Nothing Then
            Dim oDisplayGrid As New frmGenericPropertyGrid
            oDisplayGrid.GridSelectedObject = SourceControl
            oDisplayGrid.ShowDialog()
            oDisplayGrid.Dispose()
        End If
        If StaticInfo.InDebugMode AndAlso e.KeyData = Keys.Control + Keys.Shift + Keys.O AndAlso Not SourceControl Is Nothing Then
            Dim oDisplayGrid As New frmGenericPropertyGrid
            oDisplayGrid.GridSelectedObject = SelectedObject
            oDisplayGrid.ShowDialog()
            oDisplayGrid.Dispose()
        End If
    End Sub
    Private _bLoaded As Boolean = False
    Private _oKeyDownForm As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Order matters: data is populated first, and _bLoaded is set last so that property setters
    ''' refresh the display only from now on.
    ''' </summary>
    Private Sub ucClassPropertyInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PopulateData()
        _oKeyDownForm = Me.ParentForm
        AddHandler _oKeyDownForm.KeyDown, AddressOf ucClassPropertyInfo_KeyDown
        _bLoaded = True
    End Sub
    ''' <summary>
    ''' Detaching stops the parent form from calling into this control after it is disposed.
    ''' </summary>
    Private Sub ucClassPropertyInfo_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not _oKeyDownForm Is Nothing Then
            RemoveHandler _oKeyDownForm.KeyDown, AddressOf ucClassPropertyInfo_KeyDown
            _oKeyDownForm = Nothing
        End If
    End Sub
    Private Sub llbClassName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbClassName.LinkClicked
        Dim ofrm As New frmGenericGrid
        ' A base class item opens its whole parent collection in a modal grid; any other object is
        ' passed to the grid as is.
        If TypeOf Me.SelectedObject Is FENRIZABaseClassItem Then
            ofrm.DataSource = DirectCast(Me.SelectedObject, FENRIZABaseClassItem).ParentCollection
        Else
            ofrm.DataSource = Me.SelectedObject
        End If
        ofrm.ShowDialog()
        ofrm.Dispose()

    End Sub

#End Region

End Class
