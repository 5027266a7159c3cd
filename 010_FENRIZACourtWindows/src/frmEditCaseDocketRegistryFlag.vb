' A dialog that lets the user pick a registry flag from the "CaseDocketRegistryFlag" lookup group,
' preselecting the entry that matches the flag passed to the constructor. Load binds the lookups
' to the combo box. OK parses the chosen lookup's Code as an Int16, maps it to the registry enum,
' stores it and closes with DialogResult.OK. Callers read SelectedRegistryFlag or
' SelectedGarnishmentFlag after the dialog returns.
Imports FENRIZA.Court.Business
Imports CourtGlobal
Public Class frmEditCaseDocketRegistryFlag

    Private _originalRegistryFlag As eRegistryFlag = 0
    ''' <summary>
    ''' Stays 0 unless OK succeeds, so after Cancel callers get 0 rather than the original flag.
    ''' </summary>
    Private _selectedRegistryFlag As eRegistryFlag = 0

    Public ReadOnly Property SelectedRegistryFlag() As eRegistryFlag

        Get
            Return _selectedRegistryFlag
        End Get
    End Property

    Public ReadOnly Property SelectedGarnishmentFlag() As eGarnishmentFlag

        Get
            ' Derived from the stored registry flag's numeric value, so it also reads 0 after
            ' Cancel.
            Return FENRIZA.Court.Business.cCaseDocket.GetGarnishmentEnumFromInt16(FENRIZALib.Conversion.CInt16FromObj(_selectedRegistryFlag))
        End Get
    End Property

    Public Sub New(ByVal target As eRegistryFlag)

        MyBase.New()
        InitializeComponent()
        ' Used only by Load to preselect; it never seeds the selected flag.
        _originalRegistryFlag = target
    End Sub

    Private Sub frmEditCaseDocketRegistryFlag_Load(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) Handles Me.Load

        Dim lookups As cLookups = New cLookups(DataLayer.DataBase, DataLayer.Globals)
        lookups.LoadByLookupGroup("CaseDocketRegistryFlag")

        RegistryFlagsComboBox.DataSource = lookups

        Dim attemptFlag As Int16 = 0

        ' Takes the first lookup whose Code parses and maps to the original flag. Non-numeric
        ' codes are skipped, and with no match the combo box keeps its default selection.
        For Each lookup As FENRIZA.Court.Business.cLookup In lookups
            If Int16.TryParse(lookup.Code, attemptFlag) = True Then
                If cCaseDocket.GetRegistryEnumFromInt16(attemptFlag) = _originalRegistryFlag Then
                    RegistryFlagsComboBox.SelectedItem = lookup
                    Return
                End If
            End If
        Next
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) Handles CancelButton.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles OkButton.Click
        ' With no selection, or a non-cLookup item, nothing happens and the dialog stays open.
        If RegistryFlagsComboBox.SelectedItem Is Nothing = False AndAlso _
            TypeOf RegistryFlagsComboBox.SelectedItem Is FENRIZA.Court.Business.cLookup = True Then

            Dim attemptFlag As Int16 = 0

            If Int16.TryParse(CType(RegistryFlagsComboBox.SelectedItem, FENRIZA.Court.Business.cLookup).Code, attemptFlag) = True Then

                _selectedRegistryFlag = cCaseDocket.GetRegistryEnumFromInt16(attemptFlag)

                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' The dialog stays open so the user can pick another entry.
                MessageBox.Show("There is a problem with the Code of the Lookup entry." & _
                                " Please choose another, or fix the Conde of the Lookup entry and try again.", _
                                "Edit Registry Flag", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

End Class
