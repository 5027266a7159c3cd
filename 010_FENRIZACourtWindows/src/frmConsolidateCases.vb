' Lets the user consolidate one case into a destination case chosen here. Loading the form opens a
' case search, and the chosen case must have a different CaseID from the source. Start then fills
' two sets of labels so the cases can be compared. The OK button calls ConsolidateTo on the
' source, and Finish reports the outcome; on success it opens the destination in the main form.
' Disposing the form closes the destination through the globals.
Imports FENRIZA.Court.Business

Public Class frmConsolidateCases

    ''' <summary>
    ''' Gives -1 while no destination is held, for example before the search finishes or after a
    ''' rejected pick.
    ''' </summary>
    Public ReadOnly Property TargetCaseID() As Integer
        Get
            Return If(_toCase IsNot Nothing, _toCase.CaseID, -1)
        End Get
    End Property
    Private _fromCase As cCase = Nothing
    ''' <summary>
    ''' Set only by ShowCaseSearch, and released in the Disposed handler.
    ''' </summary>
    Private _toCase As cCase = Nothing

#Region "Setup"

    Public Sub New(ByVal pcCase As cCase)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._fromCase = pcCase

        Dim bld As New System.Text.StringBuilder()
        bld.Append("Consolidation of cases will do the following:")
        bld.Append(Environment.NewLine)
        bld.Append("  - Copy all charges not in Court Phase")
        bld.Append(Environment.NewLine)
        bld.Append("  - Bonds will be moved to destination case")
        bld.Append(Environment.NewLine)
        bld.Append("  - Dockets will not be moved/copied, but are accessible through related cases")

        tip.SetToolTip(btnOk, bld.ToString)
    End Sub

    Private Sub ShowCaseSearch()
        Using f As New frmSearchCase(Nothing)
            f.Text = "Select Destination Case for Consolidation"
            If f.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me._toCase = f.CaseFile
                ' A match on CaseID rejects the pick and reopens the search recursively, so each
                ' retry nests another dialog call.
                If Me._toCase.CaseID = Me._fromCase.CaseID Then
                    MessageBox.Show("Case cannot consolidate to itself", "Invalid Case", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Me._toCase = Nothing
                    ShowCaseSearch()
                    Return
                End If
                Start()
            Else
                ' Cancelling the search closes this form during Load, so the comparison view never
                ' appears without a destination.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        End Using
    End Sub

    Private Sub Start()
        Me.lblCaseNumber.Text = Me._fromCase.CaseNumber
        Me.lblStyle.Text = Me._fromCase.CaseStyle
        Me.lblFileDate.Text = Me._fromCase.CaseOpenDate.ToShortDateString

        Me.lblCaseNumber2.Text = Me._toCase.CaseNumber
        Me.lblStyle2.Text = Me._toCase.CaseStyle
        Me.lblFileDate2.Text = Me._toCase.CaseOpenDate.ToShortDateString


    End Sub
    ''' <summary>
    ''' On error the form stays open, which lets the user press OK again or cancel.
    ''' </summary>
    Private Sub Finish(ByVal err As Boolean)
        If Not err Then
            MessageBox.Show("Consolidation Complete", "Consolidate Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Opens the destination by its ID.
            CourtGlobal.HandleToMainForm.OpenSingleCase(_toCase.ID)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Consolidation Error", "Consolidate Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Cancel()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Events"
    Private Sub frmConsolidateCases_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Me._toCase IsNot Nothing Then
            ' The destination is closed here whether or not consolidation succeeded.
            CourtGlobal.Globals.CloseGlobalCase(_toCase, False)
            Me._toCase = Nothing
        End If
        If Me._fromCase IsNot Nothing Then
            Me._fromCase = Nothing
        End If

    End Sub

    Private Sub frmConsolidateCases_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowCaseSearch()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Disabling the form and showing the wait cursor blocks a second click while ConsolidateTo
        ' runs. Finally restores both before Finish, including on the error path.
        Me.Enabled = False
        System.Windows.Forms.Application.UseWaitCursor = True
        Dim err As Boolean
        Try
            Me._fromCase.ConsolidateTo(Me._toCase)

        Catch ex As Exception
            ' The original exception is kept as the inner exception of the wrapper.
            CourtGlobal.ShowError(New ArgumentException("Could not consolidate case " & Me._fromCase.ToString & " to " & Me._toCase.ToString & ": " & ex.Message, ex), "")
            err = True
        Finally
            System.Windows.Forms.Application.UseWaitCursor = False
            Me.Enabled = True
            Finish(err)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
