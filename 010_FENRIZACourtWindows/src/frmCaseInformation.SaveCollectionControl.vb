' Saves the user control shown on one case tab, and trims the toolbar list dropdown.
' SaveCollectionControl looks up a tab of utcCase by the given key and finds the first visible
' Panel on that tab's page. It then calls Save on that panel's first child through
' FENRIZABaseCollectionUC or FENRIZABaseSingleUC. Two tab keys return without saving, and a
' missing tab returns after a notice shown only under a debugger. Any exception is rewrapped with
' the tab key and the current case string and passed to ShowError.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.BL
Imports FENRIZA.DradaNo
Imports FENRIZALib.SharedBase.DAL
Imports FENRIZALib.SharedBase.Infrastructure
Imports CourtConstants
Imports Infragistics.Win

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Variables"

#End Region

#Region "Control"

    Private Sub SaveCollectionControl(ByVal psControlTypeName As String)


        Try

            'special handling.. These tabs get saved for things like docket waiver status if the screen was left dirty.
            If (String.Compare(psControlTypeName, "uccaseinformation", True) = 0) Then
                Exit Sub
            End If


            If String.Compare(psControlTypeName, "ucincourt", True) = 0 Then
                Exit Sub
            End If

            ' The name is used as the tab key, so a name with no matching tab ends the save
            ' without error.
            If utcCase.Tabs(psControlTypeName) Is Nothing Then
                If Debugger.IsAttached Then
                    MessageBox.Show(String.Format("{0} does not have a corresponding tab", psControlTypeName), "Debug Message", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
                Exit Sub
            End If
            Dim oControl As Control = Nothing
            Dim iDex As Integer = 0
            If utcCase.Tabs(psControlTypeName).TabPage.Controls.Count > 0 Then

                ' Scans from index 0 until a control is both a Panel and visible; with children
                ' [Label, hidden Panel, Panel] it stops at index 2.
                While (Not TypeOf utcCase.Tabs(psControlTypeName).TabPage.Controls(iDex) Is Panel) OrElse Not utcCase.Tabs(psControlTypeName).TabPage.Controls(iDex).Visible
                    iDex += 1
                    ' Reaching the count means no visible Panel exists, so nothing is saved.
                    If iDex = utcCase.Tabs(psControlTypeName).TabPage.Controls.Count Then
                        Exit Sub
                    End If
                End While
                ' Only the panel's first child, in the order of its Controls collection, is
                ' considered for saving.
                If utcCase.Tabs(psControlTypeName).TabPage.Controls(iDex).Controls().Count > 0 AndAlso utcCase.Tabs(psControlTypeName).TabPage.Controls(iDex).Controls(0) IsNot Nothing Then
                    oControl = utcCase.Tabs(psControlTypeName).TabPage.Controls(iDex).Controls(0)
                End If


                If oControl IsNot Nothing Then
                    ' The docket grid check sits inside this branch, so a docket grid control is
                    ' saved only when it is also a FENRIZABaseCollectionUC.
                    If TypeOf (oControl) Is FENRIZABaseCollectionUC Then
                        If TypeOf (oControl) Is ucCaseDocketGridControl Then
                            ' Commits any cell still being edited in the docket grid before Save
                            ' reads its data.
                            DirectCast(oControl, ucCaseDocketGridControl).CaseDocketGrid.fgDockets.FinishEditing()
                        End If
                        DirectCast(oControl, FENRIZABaseCollectionUC).Save()
                    ElseIf TypeOf (oControl) Is FENRIZABaseSingleUC Then
                        DirectCast(oControl, FENRIZABaseSingleUC).Save()
                    ElseIf TypeOf (oControl) Is ucGeneralScreen Then
                    ElseIf TypeOf (oControl) Is ucRegistry Then
                    ElseIf TypeOf oControl Is ucGarnishment Then
                    ElseIf TypeOf (oControl) Is ucPaymentPlans Then
                    ElseIf TypeOf (oControl) Is ucPetitions Then
                    ElseIf TypeOf oControl Is C1FlexGrid Then
                    ElseIf TypeOf oControl Is ucCaseExports Then
                    Else
                        ' The types listed above with empty branches fall through silently; only
                        ' an unrecognised type reaches this message.
                        MessageBox.Show(oControl.Name & " did not save.", "Save Logic Not Working", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                Else
                    If _OpenMode = eOpenMode.None Then
                        If Debugger.IsAttached Then
                            ' we probably dont need to run this if there's no control AND its a partial open mode.
                            ' that is probably an edge case that we dont have to worry about for now.
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is added to
            ' the text along with the tab key and case.
            ShowError(New System.ApplicationException("Error saving Collection Control " & psControlTypeName & " for Case " & CurrentCaseString() & " " & ex.Message, ex), "")
        End Try
    End Sub

#End Region


    Private Sub utmMain_BeforeToolbarListDropdown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolbarListDropdownEventArgs)
        ' Hides the customize entry and the toolbar list from the dropdown, leaving only items
        ' added elsewhere.
        e.ShowCustomizeMenuItem = False
        e.ShowToolbarMenuItems = False
    End Sub

    Private Property LastButtonClicked As String
        Get
            ' Reads and writes the backing field directly, with no validation or change
            ' notification.
            Return _LastButtonClicked
        End Get
        Set(value As String)
            _LastButtonClicked = value
        End Set
    End Property

End Class
