' A user control that lists a storage object's special checkout rights in a flex grid, lets the
' user add rows picked from a drop-down of "Tracking.SpecialRights" rights, and delete rows that
' have no parent storage. Setting StorageObject saves any storage already held, then clears and
' reloads the grid. Each loaded row keeps its cStorageSpecialCheckoutRight in UserData, and
' RefreshRow copies it into the cells. On OK, SetRights rebuilds CurrentRights from the grid
' before ButtonClick is raised. Cancel raises ButtonClick without touching the list.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion

Public Class ucSpecialCheckoutRights
#Region " Form & Member Declarations "

    ''' <summary>
    ''' Column positions, used directly as grid column indexes.
    ''' </summary>
    Private Enum eCol
        RightName
        Inhertied
        InheritedDescription
    End Enum

    Public Event ButtonClick(sender As Object, e As EventArgs)

#End Region

    Public Sub New()
        MyBase.New()

        'Default constructor required by the Windows Form Designer
        InitializeComponent()
        ' The drop-down list is built in both constructors, before any storage is assigned, so it
        ' does not depend on the storage.
        InitializeGridRightNameDropDown()
    End Sub

    Public Sub New(pstorage As IStorage)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        InitializeGridRightNameDropDown()

        ' Assigns through the property rather than the field, so SetupDisplay runs and the grid is
        ' filled.
        Me.StorageObject = pstorage

    End Sub

    Private WithEvents _istorage As IStorage
    Public Property StorageObject() As IStorage
        Get
            Return _istorage
        End Get
        Set(ByVal value As IStorage)
            ' The storage being replaced is saved first, so edits made to it are kept when the
            ' control switches to another storage.
            If Not _istorage Is Nothing Then
                _istorage.Save()
            End If
            _istorage = value

            SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' CurrentRights returns this same list instance. SetRights clears and refills it in place, so
    ''' any caller holding a reference sees the new contents.
    ''' </summary>
    Private _currentRights As New List(Of Integer)()
    Public ReadOnly Property CurrentRights As List(Of Integer)
        Get
            Return _currentRights
        End Get
    End Property

    Private Sub SetupDisplay()
        ClearFG()
        LoadFG()
    End Sub

    Private Sub SetRights()
        _currentRights.Clear()
        Dim newRightID As Integer = 0
        Dim newRightName As String = String.Empty
        For Each r As Row In fg.Rows
            ' Skips the fixed header rows and inherited rows. Loaded rights that are not inherited
            ' count, as do newly added rows.
            If r.Index >= fg.Rows.Fixed AndAlso Not CBoolFromObj(r(eCol.Inhertied)) Then
                ' The cell holds a description, so the right is looked up by description within
                ' the category, then by name, to reach its ID.
                If Not CourtGlobal.Globals.Rights.GetByRightCategoryRightDescription(StringFromObject(r(eCol.RightName)), "Tracking.SpecialRights") Is Nothing Then
                    newRightName = CType(CourtGlobal.Globals.Rights.GetByRightCategoryRightDescription(StringFromObject(r(eCol.RightName)), "Tracking.SpecialRights"), cBaseRight).RightName
                    If Not CourtGlobal.Globals.Rights.GetByRightName(newRightName) Is Nothing Then
                        newRightID = CType(CourtGlobal.Globals.Rights.GetByRightName(newRightName), cBaseRight).RightID
                        ' IDs of zero or less and duplicates are skipped. The list is rebuilt
                        ' from the grid on every call.
                        If newRightID > 0 AndAlso Not _currentRights.Contains(newRightID) Then
                            _currentRights.Add(newRightID)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    Private Function Bugoff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Valid indexes run from Fixed to Count-1. For example, with 1 fixed row and a count of 4,
        ' only rows 1 to 3 pass. No current row (-1) also fails.
        Return Bugoff() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1
    End Function

    Private Sub ClearFG()
        If Bugoff() Then Return
        For iRow As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            ' UserData is cleared before the count is cut back to the fixed rows, so removed rows
            ' drop their rights objects.
            fg.Rows(iRow).UserData = Nothing
        Next iRow
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub LoadFG()
        If Not Bugoff() AndAlso Not StorageObject Is Nothing Then
            ' The rights are sorted ascending by ParentStorageType, so rows are grouped by the
            ' storage type they come from.
            StorageObject.SpecialCheckoutRights.Sort("ParentStorageType ASC")
            Dim rrow As Row = Nothing
            For Each n As cStorageSpecialCheckoutRight In StorageObject.SpecialCheckoutRights
                rrow = fg.Rows.Add
                rrow.UserData = n
                RefreshRow(rrow.Index)
            Next n
        End If
    End Sub

    Private Sub RefreshRow(index As Integer)
        If IndexOutOfRange(index) Then Return
        Dim r As Row = fg.Rows(index)
        Dim bw As cStorageSpecialCheckoutRight = Nothing
        r = fg.Rows(index)
        If r Is Nothing Then Return
        bw = TryCast(r.UserData, cStorageSpecialCheckoutRight)
        If bw Is Nothing Then Return

        ' The cell shows the description. SetRights maps it back to an ID.
        r(eCol.RightName) = CourtGlobal.Globals.Rights(bw.RightID).RightDescription
        r(eCol.Inhertied) = bw.Inherited
        r(eCol.InheritedDescription) = bw.ParentDescription
    End Sub

    ''' <summary>
    ''' Rows without UserData (added by the user) may edit only RightName. Inherited rights are
    ''' fully locked. Other loaded rows may edit RightName only.
    ''' </summary>
    Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If IndexOutOfRange(e.Row) Then
            e.Cancel = True
            Return
        End If
        Dim bw As cStorageSpecialCheckoutRight = TryCast(fg.Rows(e.Row).UserData, cStorageSpecialCheckoutRight)
        If bw Is Nothing AndAlso e.Col <> eCol.RightName Then
            e.Cancel = True
            Return
        End If
        If Not bw Is Nothing Then
            If bw.Inherited Then
                e.Cancel = True
                Return
            End If
            If e.Col > eCol.RightName Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub InitializeGridRightNameDropDown()
        Dim RightsList As New List(Of String)
        CourtGlobal.Globals.Rights.Sort("RightDescription")
        For Each r As cRight In CourtGlobal.Globals.Rights
            ' The category match ignores case.
            If String.Compare(r.RightCategory, "Tracking.SpecialRights", True) = 0 Then
                RightsList.Add(r.RightDescription)
            End If
        Next r

        ' Joining the descriptions with "|" turns the column into a drop-down of those choices.
        fg.Cols(eCol.RightName).ComboList = Join(RightsList.ToArray(), "|")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click, btnOK.Click
        ' OK is told apart from Cancel by the button's Name, so only OK rebuilds the list.
        If CType(sender, Button).Name = "btnOK" Then SetRights()
        RaiseEvent ButtonClick(sender, e)
    End Sub

#Region " Toolbars Manager Related "

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        Select Case e.Tool.Key
            Case "Add"
                AddRow()
            Case "Delete"
                DeleteRow()
        End Select

    End Sub

    Private Sub AddRow()
        If Bugoff() Then Return
        ' The new row has no UserData, so BeforeEdit limits it to the RightName cell.
        fg.Rows.Add()
    End Sub

    Private Sub DeleteRow()
        If Bugoff() OrElse IndexOutOfRange(fg.Row) Then Return
        Dim bw As cStorageSpecialCheckoutRight = TryCast(fg.Rows(fg.Row).UserData, cStorageSpecialCheckoutRight)
        If bw Is Nothing Then Return
        ' A right that comes from a parent storage must be removed there. The message shows the
        ' parent's enumStorageType name with "tblStorage" removed, plus ParentDescription.
        If bw.ParentStorageID > 0 Then
            MessageBox.Show(String.Format("You may not delete this right.  You must remove the right from {0} '{1}'", CType([Enum].Parse(GetType(enumStorageType), bw.ParentStorageType.ToString()), enumStorageType).ToString().Replace("tblStorage", "").ToString, bw.ParentDescription), "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' UserData is cleared before the row is removed, as in ClearFG.
        fg.Rows(fg.Row).UserData = Nothing
        fg.Rows.Remove(fg.Row)

    End Sub

#End Region

End Class
