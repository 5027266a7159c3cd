' Lets the user choose which of a case's party names is displayed for its first plaintiff and its
' first defendant, with one grid per party. The constructor keeps the case and those two parties,
' and on load each grid is filled with the primary name plus every name whose type is above zero.
' Each row carries its party name ID in UserData, and the current display choice is ticked.
' BeforeEdit allows only an unticked Display cell to be edited; AfterEdit stores that row's ID and
' re-ticks the grid so one row stays checked. Callers read the chosen IDs through the two public
' properties after OK.
Option Explicit On
Option Strict On
Imports FENRIZA.Court.Business
Imports System.Windows.Forms
Imports FENRIZALib.Conversion

Public Class frmEditCaseStyle
    Private _Case As cCase = Nothing
    Private _FirstPlaintiff As cCaseParty
    Private _FirstDefendant As cCaseParty
    ''' <summary>
    ''' These stay 0 until the user ticks a Display cell, so a caller reading the properties after
    ''' OK gets 0 for any party left untouched.
    ''' </summary>
    Private _FirstPlaintiffDisplayPartyNameID As Integer = 0
    Private _FirstDefendantDisplayPartyNameID As Integer = 0

    Public Sub New(ByRef CaseObject As cCase)
        Call MyBase.New()

        'This call is required by the designer.
        InitializeComponent()
        _Case = CaseObject
        _FirstPlaintiff = CaseObject.FirstPlaintiff
        _FirstDefendant = CaseObject.FirstDefendant


    End Sub

    Private Sub frmEditCaseStyle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SetupDisplay()

    End Sub

    Private Sub SetupDisplay()
        Dim row As C1.Win.C1FlexGrid.Row
        If _FirstPlaintiff Is Nothing = False Then
            ugbPlaintiff.Text = "Plaintiff:  " & _FirstPlaintiff.DisplayName
            ' Setting Rows.Count to 1 removes every data row and keeps only the header row at
            ' index 0, so a repeated load does not duplicate names.
            row = Nothing
            With fgPlaintiff
                .Rows.Count = 1
                row = fgPlaintiff.Rows.Add
                row.Item("PartyName") = _FirstPlaintiff.Party.PrimaryPartyName.DisplayName
                row.Item("NameType") = "Primary"
                ' A stored ID of 0 means no name was chosen, so the primary name is ticked by
                ' default. With ID 0, or with ID 17 when the primary name's ID is 17, this row is
                ' checked.
                If _FirstPlaintiff.DisplayPartyNameID = 0 OrElse _FirstPlaintiff.DisplayPartyNameID = _FirstPlaintiff.Party.PrimaryPartyName.PartyNameID Then
                    row.Item("Display") = True
                End If
                ' AfterEdit and UpdatePlaintiffDisplayCheckBox read this party name ID back from
                ' UserData.
                row.UserData = _FirstPlaintiff.Party.PrimaryPartyName.PartyNameID

                For Each partyName As cPartyName In _FirstPlaintiff.Party.PartyNames
                    ' Only names with a type above zero get a row, and the numeric type is turned
                    ' into text through the PartyNameType lookup.
                    If partyName.PartyNameType > 0 Then
                        row = fgPlaintiff.Rows.Add
                        row.Item("PartyName") = partyName.DisplayName
                        row.Item("NameType") = CourtGlobal.Globals.Lookups.GetByCode(partyName.PartyNameType.ToString, "PartyNameType").Description
                        ' The greater-than-zero test stops an unset ID of 0 from ticking a
                        ' secondary row.
                        If _FirstPlaintiff.DisplayPartyNameID > 0 AndAlso _FirstPlaintiff.DisplayPartyNameID = partyName.PartyNameID Then row.Item("Display") = True
                        row.UserData = partyName.PartyNameID
                    End If
                Next
            End With
        End If
        ' The defendant grid is filled by the same steps as the plaintiff grid above.
        If _FirstDefendant Is Nothing = False Then
            ugbDefendant.Text = "Defendant:  " & _FirstDefendant.DisplayName
            row = Nothing
            With fgDefendant
                .Rows.Count = 1
                row = fgDefendant.Rows.Add
                row.Item("PartyName") = _FirstDefendant.Party.PrimaryPartyName.DisplayName
                row.Item("NameType") = "Primary"
                If _FirstDefendant.DisplayPartyNameID = 0 OrElse _FirstDefendant.DisplayPartyNameID = _FirstDefendant.Party.PrimaryPartyName.PartyNameID Then
                    row.Item("Display") = True
                End If
                row.UserData = _FirstDefendant.Party.PrimaryPartyName.PartyNameID

                For Each partyName As cPartyName In _FirstDefendant.Party.PartyNames
                    If partyName.PartyNameType > 0 Then
                        row = fgDefendant.Rows.Add
                        row.Item("PartyName") = partyName.DisplayName
                        row.Item("NameType") = CourtGlobal.Globals.Lookups.GetByCode(partyName.PartyNameType.ToString, "PartyNameType").Description
                        If _FirstDefendant.DisplayPartyNameID > 0 AndAlso _FirstDefendant.DisplayPartyNameID = partyName.PartyNameID Then row.Item("Display") = True
                        row.UserData = partyName.PartyNameID
                    End If
                Next
            End With
        End If

    End Sub

    ''' <summary>
    ''' Returns the plaintiff party name ID chosen in fgPlaintiff, or 0 when the user made no
    ''' choice.
    ''' </summary>
    Public Property FirstPlaintiffDisplayNamePartyID() As Integer
        Get
            Return _FirstPlaintiffDisplayPartyNameID
        End Get
        Set(ByVal Value As Integer)
            _FirstPlaintiffDisplayPartyNameID = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the defendant party name ID chosen in fgDefendant, or 0 when the user made no
    ''' choice.
    ''' </summary>
    Public Property FirstDefendantDisplayNamePartyID() As Integer
        Get
            Return _FirstDefendantDisplayPartyNameID
        End Get
        Set(ByVal Value As Integer)
            _FirstDefendantDisplayPartyNameID = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs after a Display cell is ticked. The row's UserData becomes the chosen ID, then the
    ''' whole grid is re-ticked so only that row stays checked.
    ''' </summary>
    Private Sub fgPlaintiff_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPlaintiff.AfterEdit
        Dim colName As String
        colName = fgPlaintiff.Cols(e.Col).Name
        If colName = "Display" Then
            _FirstPlaintiffDisplayPartyNameID = CIntFromObj(CType(fgPlaintiff.Rows(e.Row), C1.Win.C1FlexGrid.Row).UserData)
            Call UpdatePlaintiffDisplayCheckBox()
        End If

    End Sub

    ''' <summary>
    ''' Cancels edits to every column except Display. Display edits are also cancelled when the
    ''' party has one name or fewer, or when the row is already ticked, so a tick can only move to
    ''' another row and never simply be cleared.
    ''' </summary>
    Private Sub fgPlaintiff_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPlaintiff.BeforeEdit
        Dim colName As String
        colName = fgPlaintiff.Cols(e.Col).Name
        If colName = "Display" Then
            If _FirstPlaintiff IsNot Nothing Then
                If _FirstPlaintiff.Party.PartyNames.Count <= 1 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            If CBoolFromObj(CType(fgPlaintiff.Rows(e.Row), C1.Win.C1FlexGrid.Row).Item("Display")) = True Then
                e.Cancel = True
            End If
        Else
            e.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' Same as the plaintiff AfterEdit, applied to the defendant grid and field.
    ''' </summary>
    Private Sub fgDefendant_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDefendant.AfterEdit
        Dim columnName As String = fgDefendant.Cols(e.Col).Name

        If columnName = "Display" Then
            _FirstDefendantDisplayPartyNameID = CIntFromObj(CType(fgDefendant.Rows(e.Row), C1.Win.C1FlexGrid.Row).UserData)
            Call UpdateDefendantDisplayCheckBox()
        End If

    End Sub

    ''' <summary>
    ''' Same rules as the plaintiff BeforeEdit, checked against the first defendant's names.
    ''' </summary>
    Private Sub fgDefendant_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDefendant.BeforeEdit
        Dim colName As String
        colName = fgDefendant.Cols(e.Col).Name
        If colName = "Display" Then
            If _FirstDefendant IsNot Nothing Then
                If _FirstDefendant.Party.PartyNames.Count <= 1 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            If CBoolFromObj(CType(fgDefendant.Rows(e.Row), C1.Win.C1FlexGrid.Row).Item("Display")) = True Then
                e.Cancel = True
            End If
        Else
            e.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' Setting DialogResult closes a modal dialog with OK; the caller then reads the chosen IDs
    ''' from the properties.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Skips the header at index 0 and ticks only rows whose UserData equals the chosen ID. For
    ''' example, rows with IDs 5, 8 and 9 and a chosen ID of 8 leave just the middle row checked.
    ''' </summary>
    Private Sub UpdatePlaintiffDisplayCheckBox()

        For Each row As C1.Win.C1FlexGrid.Row In fgPlaintiff.Rows
            If row.Index >= 1 Then
                If _FirstPlaintiffDisplayPartyNameID = CIntFromObj(row.UserData) Then
                    row.Item("Display") = True
                Else
                    row.Item("Display") = False
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Defendant counterpart of UpdatePlaintiffDisplayCheckBox, comparing each data row's UserData
    ''' with the chosen defendant ID.
    ''' </summary>
    Private Sub UpdateDefendantDisplayCheckBox()
        For Each row As C1.Win.C1FlexGrid.Row In fgDefendant.Rows
            If row.Index >= 1 Then
                If _FirstDefendantDisplayPartyNameID = CIntFromObj(row.UserData) Then
                    row.Item("Display") = True
                Else
                    row.Item("Display") = False
                End If
            End If
        Next

    End Sub

End Class
