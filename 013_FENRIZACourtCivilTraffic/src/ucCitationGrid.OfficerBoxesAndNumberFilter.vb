' Sets up the two officer lookup boxes and removes disallowed characters from the citation number
' as it is typed. Each officer loader binds its box to the current Citation and one officer ID
' field. It then picks the lookup list and filter from the global setting, the citation's agency
' and the officer already stored. SetTranslationFromFieldDefaults and Init run last, so the box is
' built from the final settings. The citation number filter is skipped while _loading is set.
Imports FENRIZA.Common
Imports FENRIZA.Court.Business
Imports FENRIZA.Common.Controls
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.FENRIZAControlUtility
Imports FENRIZA.Court.DataLayer
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.BusinessFunctions
Imports System.Text.RegularExpressions
Imports CourtGlobals

Partial Public Class ucCitationGrid
	Inherits System.Windows.Forms.UserControl
	Implements ICitationControl

	Private Sub LoadOfficerTranslatedTextBox()
		With ttbOfficer

			.FENRIZASelectedObject = Citation
			.FENRIZADisplayClassObject = Globals.PartyOfficers
			.FENRIZAValueFieldName = "OfficerID"

			' The agency filter is used only when the stored officer is empty or belongs to the
			' agency, so a saved officer from another agency is never filtered out. Example:
			' agency 12 has officers and OfficerID is 0, so the box shows active officers whose
			' AgencyID equals "12".
			If Globals.Settings.ShowOnlyOfficersForSelectedAgency AndAlso Not Citation Is Nothing AndAlso Citation.AgencyID > 0 AndAlso cParty.AgencyHasOfficers(Citation.AgencyID) _
				AndAlso (Citation.OfficerID = 0 OrElse cParty.AgencyContainsOfficer(Citation.AgencyID, Citation.OfficerID)) Then
				.FENRIZADisplayClassObject = Globals.PartyOfficers_Active
				.FENRIZAFilter.CaseInsensitive = True
				.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.EqualTo
				.FENRIZAFilter.Field = "AgencyID"
				.FENRIZAFilter.Value = Citation.AgencyID.ToString
				.FilterLookupWindow = True

			ElseIf Not Citation Is Nothing AndAlso Citation.OfficerID = 0 Then
				.FENRIZADisplayClassObject = Globals.PartyOfficers_Active
				.FENRIZAFilter.Field = ""
				.FENRIZAFilter.Value = ""
				.FilterLookupWindow = False

			Else
				.FENRIZAFilter.Field = ""
				.FENRIZAFilter.Value = ""
				.FilterLookupWindow = False

			End If
			.SetTranslationFromFieldDefaults()
			.Init()
		End With
	End Sub

	Private Sub LoadOfficer2TranslatedTextBox()
		With ttbOfficer2

			.FENRIZASelectedObject = Citation
			.FENRIZADisplayClassObject = Globals.PartyOfficers
			.FENRIZAValueFieldName = "Officer2ID"

			' This is the same three-way choice as the first officer box, tested against
			' Officer2ID.
			If Globals.Settings.ShowOnlyOfficersForSelectedAgency AndAlso Not Citation Is Nothing AndAlso Citation.AgencyID > 0 AndAlso cParty.AgencyHasOfficers(Citation.AgencyID) _
				AndAlso (Citation.Officer2ID = 0 OrElse cParty.AgencyContainsOfficer(Citation.AgencyID, Citation.Officer2ID)) Then
				.FENRIZADisplayClassObject = Globals.PartyOfficers_Active
				.FENRIZAFilter.CaseInsensitive = True
				.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.EqualTo
				.FENRIZAFilter.Field = "AgencyID"
				.FENRIZAFilter.Value = Citation.AgencyID.ToString
				.FilterLookupWindow = True

			ElseIf Not Citation Is Nothing AndAlso Citation.Officer2ID = 0 Then
				.FENRIZADisplayClassObject = Globals.PartyOfficers_Active
				.FENRIZAFilter.Field = ""
				.FENRIZAFilter.Value = ""
				.FilterLookupWindow = False

			Else
				.FENRIZAFilter.Field = ""
				.FENRIZAFilter.Value = ""
				.FilterLookupWindow = False

			End If
			.SetTranslationFromFieldDefaults()
			.Init()
		End With
	End Sub


	Private Sub txtCitationNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCitationNumber.TextChanged
		If Not _loading AndAlso Globals.Settings.CitationNumberAllowedCharacters.Trim.Length > 0 Then
			Dim pos As Integer = txtCitationNumber.SelectionStart
			Dim updated As String = String.Empty
			' Each character is matched on its own against the configured pattern, so the setting
			' works as a per-character rule. Example: the pattern "[A-Z0-9]" turns "AB-12" into
			' "AB12".
			Dim rgexAllowedPattern As Regex = New Regex(Globals.Settings.CitationNumberAllowedCharacters.Trim)
			Dim current As String = txtCitationNumber.Text
			Dim i As Integer
			For i = 0 To current.Length - 1
				If rgexAllowedPattern.Match(current.Substring(i, 1)).Success Then
					updated &= current.Substring(i, 1)
				End If
			Next i
			txtCitationNumber.Text = updated
			' Setting Text moves the caret, so its earlier index is put back.
			txtCitationNumber.SelectionStart = pos
		End If
	End Sub

	Private Sub dtpViolationDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpViolationDate.ValueChanged
	End Sub

End Class
