' Shows the business classes from the assembly holding cGlobal as items in an explorer bar, split
' into Main and Admin groups, and tracks which class the user picks. On Load, PopulateTables adds
' one item per qualifying type, with the Type in its Tag, and then marks the control populated.
' Before that, SelectedType only stores a value that PopulateTables later activates or clears;
' afterwards, setting it activates the matching item directly. Activating an item stores its Type
' and raises SelectedTypeChanged.
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZA.Shared
Imports FENRIZA.SharedRemoting
Imports FENRIZA.SharedRemoting.Attributes
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Reflection

Public Class ucTableTree

#Region " Events "
    Public Delegate Sub SelectedTypeChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Event SelectedTypeChanged As SelectedTypeChangedEventHandler
#End Region

#Region " Properties "
    Protected _SelectedType As Type = Nothing
    <Description("Gets the Selected type (May be nothing)")> _
    <Category("FENRIZA")> _
    Public Property SelectedType() As Type
        Get
            Return _SelectedType
        End Get
        Set(ByVal Value As Type)
            ' Items are matched by reference to the Type in their Tag; when no item matches,
            ' _SelectedType keeps its old value.
            If _Populated Then
                For Each oGrp As UltraExplorerBarGroup In uebTables.Groups
                    For Each oitem As UltraExplorerBarItem In oGrp.Items
                        If oitem.Tag Is Value Then
                            _SelectedType = Value
                            uebTables.SelectedGroup = oGrp
                            oitem.Active = True
                        End If
                    Next
                Next
            Else
                'If not yet populated
                _SelectedType = Value
            End If
        End Set
    End Property
#End Region

#Region " Control Methods "
    Private Sub PopulateTables()
        Dim blnFound As Boolean = False
        ' Lists types from cGlobal's assembly that derive from FENRIZABaseClassItem, whose names
        ' do not start with "cBase", and that carry FENRIZATableInfo.
        For Each oType As Type In GetType(FENRIZA.Court.Business.cGlobal).Assembly.GetTypes()
            If GetType(FENRIZABaseClassItem).IsAssignableFrom(oType) Then
                'Found one
                If Not oType.Name.StartsWith("cBase") Then
                    Dim oTableInfo As FENRIZATableInfo = _
                        CType(FENRIZALib.Shared.GetFirstAttributeFrom(oType, GetType(FENRIZATableInfo)), FENRIZATableInfo)
                    If Not oTableInfo Is Nothing Then
                        ' uebTables must already hold groups keyed "Main" and "Admin", with admin
                        ' tables going to the second. Item text is the type name plus the table
                        ' name, e.g. type X on table Y shows "X (Y)".
                        Dim sGroup As String = "Main"
                        If oTableInfo.IsAdminClass Then
                            sGroup = "Admin"
                        End If
                        'Set Type
                        Dim oic As UltraExplorerBarItem = uebTables.Groups(sGroup).Items.Add(oType.Name, oType.Name & " (" & oTableInfo.TableName & ")")
                        oic.Tag = oType
                        oic.ToolTipText = oTableInfo.Description
                        If oType Is _SelectedType Then
                            oic.Active = True
                            blnFound = True
                        End If
                    End If
                End If
            End If
        Next
        ' A type set before loading that matched no item is dropped here, so SelectedType never
        ' names a type missing from the list.
        If Not blnFound Then
            _SelectedType = Nothing
        End If
        _Populated = True
    End Sub
    Private Sub uebTables_ActiveItemChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles uebTables.ActiveItemChanged
        ' Every item added in PopulateTables carries a Type in its Tag, so the cast holds for
        ' those items.
        _SelectedType = CType(e.Item.Tag, Type)
        RaiseEvent SelectedTypeChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub ucTableTree_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        PopulateTables()
    End Sub

#End Region

#Region " Methods "
    ''' <summary>
    ''' False until PopulateTables finishes; the SelectedType setter uses it to choose between
    ''' storing the value for later and activating an item now.
    ''' </summary>
    Protected _Populated As Boolean = False
#End Region

End Class
