' A user control that lists a party's prescriptions in a C1 FlexGrid, one row per prescription,
' with the prescription object kept in that row's UserData. Assigning Prescriptions saves any
' different collection held before, then clears and reloads the grid. Each cell edit is copied
' onto the bound prescription, saved, and the row is redrawn from the object. The toolbar adds a
' prescription or, after confirmation, deletes the current row's one, saving the collection each
' time. Grid work is skipped once the grid is disposed or disposing.
Imports FENRIZALib.Conversion

Public Class ucProbationPartyPrescriptions
#Region "Enums"
    ''' <summary>
    ''' Values double as grid column indexes, so Fixed is column 0, Name is column 1 and Notes is
    ''' column 5; the order must match the grid's columns.
    ''' </summary>
    Private Enum ecol
        Fixed
        Name
        StartDate
        Dosage
        Refills
        Notes
    End Enum
#End Region

#Region "Construction"
    ''' <summary>
    ''' Setting Prescriptions here fills the grid at once; nothing is saved on this first assignment
    ''' because no collection is held yet.
    ''' </summary>
    Public Sub New(ByVal partyPrescriptions As Business.cPartyPrescriptions, ByVal pcase As Business.cCase)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ProbationCase = pcase
        Me.Prescriptions = partyPrescriptions
    End Sub
#End Region

#Region "Fields"
    Private WithEvents _probationCase As Business.cCase = Nothing
    Private _prescriptions As Business.cPartyPrescriptions

#End Region

#Region "Properties"
    Public Property ProbationCase() As Business.cCase
        Get
            Return _probationCase
        End Get
        Set(ByVal value As Business.cCase)
            _probationCase = value
        End Set
    End Property

    Public Property Prescriptions() As Business.cPartyPrescriptions
        Get
            Return _prescriptions
        End Get
        Set(ByVal value As Business.cPartyPrescriptions)
            'save the existing collection if there is one.
            If Not _prescriptions Is Nothing AndAlso Not _prescriptions Is value Then
                _prescriptions.Save()
            End If

            'set the new collection, and display it.
            _prescriptions = value
            Me.SetupDisplay()
        End Set
    End Property
#End Region
#Region "Methods"

#Region "Display"
    Private Sub SetupDisplay()
        Me.LoadFG()
    End Sub
#End Region

#End Region


#Region "Controls"
    Private Function Bugoff() As Boolean
        Return Me.fg.IsDisposed OrElse Me.fg.Disposing

    End Function

    ''' <summary>
    ''' Only data rows count as in range: with one fixed row and four rows in all, indexes 1 to 3
    ''' pass, while 0, 4 and -1 fail. A disposed grid also counts as out of range.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Me.Bugoff OrElse _
            index < fg.Rows.Fixed OrElse _
            index >= fg.Rows.Count
    End Function
    Private Sub ClearFG()
        If Me.Bugoff Then Exit Sub

        Dim c As Integer
        Dim r As Integer

        With Me.fg
            ' UserData is cleared on every row, fixed rows included, before the grid is cut back
            ' to its fixed rows.
            r = .Rows.Count - 1
            For c = 0 To r
                .Rows(c).UserData = Nothing
            Next
            .Rows.Count = .Rows.Fixed
        End With
    End Sub
    Private Sub LoadFG()
        If Me.Bugoff Then Exit Sub

        Dim r As Integer
        Dim c As Integer
        Dim ROW As C1.Win.C1FlexGrid.Row = Nothing
        Dim prescr As Business.cPartyPrescription = Nothing

        Me.ClearFG()

        If Not Me.Prescriptions Is Nothing Then

            With Me.Prescriptions
                r = .Count - 1
                For c = 0 To r
                    prescr = .ElementAt(c)
                    ROW = Me.fg.Rows.Add
                    ' UserData must be set before RefreshRow, which reads all cell values from it.
                    ROW.UserData = prescr
                    Me.RefreshRow(ROW.Index)
                Next
            End With

        End If
    End Sub
    Private Sub RefreshRow(ByVal index As Integer)
        If Me.IndexOutOfRange(index) Then Exit Sub

        Dim ROW As C1.Win.C1FlexGrid.Row = Nothing
        Dim prescr As Business.cPartyPrescription = Nothing
        ROW = Me.fg.Rows(index)
        prescr = TryCast(ROW.UserData, Business.cPartyPrescription)

        If Not prescr Is Nothing Then
            With prescr
                ROW(ecol.Name) = .Name
                ' A start date no later than Date.MinValue is treated as unset and shown as an
                ' empty cell.
                If .StartDateTime > Date.MinValue Then
                    ROW(ecol.StartDate) = .StartDateTime
                Else
                    ROW(ecol.StartDate) = Nothing

                End If
                ROW(ecol.Dosage) = .Dosage
                ROW(ecol.Refills) = .NumberOfRefills
                ROW(ecol.Notes) = .Notes
            End With

        End If
    End Sub

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If Me.IndexOutOfRange(e.Row) Then
            Exit Sub
        End If

        Dim ROW As C1.Win.C1FlexGrid.Row = fg.Rows(e.Row)
        If Not ROW Is Nothing Then

            Dim prescr As Business.cPartyPrescription = TryCast(ROW.UserData, Business.cPartyPrescription)


            If Not prescr Is Nothing Then
                Dim msg As String = String.Empty
                ' Only the edited column is copied back, converted by the FENRIZALib.Conversion
                ' helpers; an edit in any other column changes nothing but is still saved.
                Select Case e.Col

                    Case ecol.Name
                        prescr.Name = CStrFromObj(ROW(ecol.Name))
                    Case ecol.StartDate
                        prescr.StartDateTime = CDateFromObj(ROW(ecol.StartDate))
                    Case ecol.Dosage
                        prescr.Dosage = CStrFromObj(ROW(ecol.Dosage))
                    Case ecol.Refills
                        prescr.NumberOfRefills = CIntFromObj(ROW(ecol.Refills))
                    Case ecol.Notes
                        prescr.Notes = CStrFromObj(ROW(ecol.Notes))

                End Select
                prescr.Save()
            End If
            ' Redrawing from the object puts its stored value back in the cell after conversion.
            Me.RefreshRow(ROW.Index)
        End If
    End Sub

#End Region

#Region "Toolbars"
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        ' Tools are told apart by name, so a tool whose name matches neither button does nothing.
        Select Case e.ClickedItem.Name
            Case btnAdd.Name
                Me.AddPrescription()
            Case btnDelete.Name
                Me.DeleteTest()
        End Select
    End Sub
    Private Sub AddPrescription()
        If Me.Prescriptions Is Nothing OrElse Me.Bugoff Then Exit Sub

        Dim newPres As Business.cPartyPrescription = Nothing
        Dim ROW As C1.Win.C1FlexGrid.Row = Nothing
        newPres = Me.Prescriptions.CreateNew()
        ROW = Me.fg.Rows.Add
        ROW.UserData = newPres
        ' The collection is saved at once, so the new prescription is kept even before any cell is
        ' edited.
        Me.Prescriptions.Save()
        Me.RefreshRow(ROW.Index)

    End Sub
    Private Sub DeleteTest()
        If Me.Prescriptions Is Nothing _
        OrElse Me.Bugoff _
        OrElse Me.IndexOutOfRange(Me.fg.Row) Then
            Exit Sub
        End If


        If MessageBox.Show("Are you sure you want to delete this record?", _
                    "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim ROW As C1.Win.C1FlexGrid.Row = Me.fg.Rows(Me.fg.Row)
        Dim prescr As Business.cPartyPrescription = TryCast(ROW.UserData, Business.cPartyPrescription)

        If Not prescr Is Nothing Then
            ' The object is deleted first, then its row leaves the grid and the collection is
            ' saved; a row without a prescription is left alone.
            prescr.Delete(True)
            Me.fg.Rows.Remove(ROW)
            Me.Prescriptions.Save()
        End If

    End Sub
#End Region

End Class
