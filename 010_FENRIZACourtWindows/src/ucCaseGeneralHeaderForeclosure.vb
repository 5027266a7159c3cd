''' <summary>
''' Shows the header of a foreclosure case. Assigning CaseObject saves whatever object the base
''' control held, then binds the new case, bounds the file-date picker, shows or hides the appeal
''' panel and selects the case's first parcel. The _loading flag stays raised for that whole
''' assignment, so the status-change handler ignores events fired while the case is being bound.
''' When the case's status turns to CLOS the user must confirm: a yes stamps the close date from the
''' database clock, a no restores the stored status, and going back to OPEN clears the close date.
''' </summary>
Public Class ucCaseGeneralHeaderForeclosure
    Inherits DradaNo.FENRIZABaseSingleUC
    Implements IGeneralHeader

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the header for a given case. CaseObject is assigned only after InitializeComponent
    ''' because its setter uses designer controls such as cdbFileDate and pnlAppeal.
    ''' </summary>
    Public Sub New(ByVal pcCase As Business.cCase)
        MyBase.New(pcCase)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.CaseObject = pcCase
        SetAlertText()
        ' The checkbox is only ever made visible here; when TotalCase is false it keeps its
        ' designer visibility.
        If pcCase.TotalCase Then
            chkTotalCase.Visible = True
        End If
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Declared WithEvents so _case_CaseStatusChanged follows whichever case CaseObject assigned
    ''' last.
    ''' </summary>
    Private WithEvents _case As Business.cCase = Nothing
    Private WithEvents _caseParcel As Court.Business.cCaseParcel = Nothing
    ''' <summary>
    ''' True only while the CaseObject setter runs, so handlers skip values that are being loaded
    ''' rather than edited.
    ''' </summary>
    Private _loading As Boolean

    Private mbloading As Boolean = False

#End Region

    Private Sub luCaseStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles luCaseStatus.SelectedIndexChanged
    End Sub
    Private Sub luCaseStatus_SelectedValueChanged(sender As Object, e As EventArgs) Handles luCaseStatus.SelectedValueChanged
        If _loading Then
            Exit Sub
        End If

        Select Case luCaseStatus.SelectedItem?.Code
            Case "CLOS"
        End Select

    End Sub
    Private Sub _case_CaseStatusChanged(sender As Object, e As EventArgs) Handles _case.CaseStatusChanged
        Dim response As DialogResult

        If _loading Then Exit Sub

        If _case IsNot Nothing AndAlso _case.CaseStatus = "CLOS" Then
            response = MessageBox.Show("Close this case?", "Confirm Close", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = DialogResult.Yes Then
                _case.CaseStatus = "CLOS"
                ' The flag is switched on just around the close-date write and off again straight
                ' after, so it covers that one assignment only.
                _case.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                _case.CaseCloseDate = CourtGlobal.Database.GetCurrentDateTime
                _case.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                ' Reload refreshes the picker, because the date was written to the object rather
                ' than entered through the control.
                Me.FenrizaClassAssigner1.Reload(Me.cdbCaseCloseDate)
            Else
                ' Declining restores the status the case was loaded with, read from the base
                ' item's original field value.
                _case.CaseStatus = _case.ToBaseItem.GetFieldOriginalValue("CaseStatus").ToString
            End If

        ElseIf _case IsNot Nothing AndAlso _case.CaseStatus = "OPEN" Then
            _case.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
            _case.CaseCloseDate = Nothing
            _case.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
            Me.FenrizaClassAssigner1.Reload(Me.cdbCaseCloseDate)
        End If
    End Sub
    ''' <summary>
    ''' Shows the description of the first active process action, or an empty label if the case is
    ''' marked active but no action is. A case with no active process shows NONE.
    ''' </summary>
    Private Sub SetAlertText()
        Dim lcaseProcessAction As Business.cCaseProcessAction = Nothing
        Dim alertText As String = String.Empty

        If Me.CaseObject IsNot Nothing AndAlso Me.CaseObject.ActiveProcess Then
            For intIndex = 0 To Me.CaseObject.CaseProcessActions.Count - 1
                lcaseProcessAction = Me.CaseObject.CaseProcessActions.Items(intIndex)
                If lcaseProcessAction.ActiveProcess Then
                    alertText = lcaseProcessAction.ProcessActionType.ProcessActionTypeDescription
                    Exit For
                End If
            Next
            Me.lblAlerts2.Text = alertText
        Else
            Me.lblAlerts2.Text = "NONE"
        End If
    End Sub
    Public Sub AdjustSentToCollections() Implements IGeneralHeader.AdjustSentToCollections
    End Sub

    Public Property CaseParcelObject As Business.cCaseParcel
        Get
            Return _caseParcel
        End Get
        Set(value As Business.cCaseParcel)

            ' The outgoing parcel is saved before it is replaced, so its pending edits persist;
            ' nothing is saved when no parcel was set.
            If _caseParcel IsNot Nothing Then
                _caseParcel.Save()
            End If

            _caseParcel = value
        End Set
    End Property

    Public Shadows Property CaseObject As Business.cCase Implements IGeneralHeader.CaseObject
        Get
            Return _case
        End Get
        Set(ByVal value As Business.cCase)
            _loading = True
            ' As with parcels, the previous object is saved before the new case takes its place.
            If Not Me.ClassObject Is Nothing Then
                Me.ClassObject.Save()
            End If
            Me.ClassObject = value

            _case = value

            ' Any failure reading the database clock is swallowed, and the local Date.Now is kept
            ' as the fallback.
            Dim mdtCurrentDateTime As Date = Date.Now
            Try
                mdtCurrentDateTime = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
            Catch
            End Try

            If Not _case Is Nothing Then
                If Not Me.cdbFileDate Is Nothing Then
                    ' The maximum is the later of the open date and today, so a future open date
                    ' stays selectable. For example, a case opened on the 20th when today is the
                    ' 15th gives a maximum of the 20th. A case opened on the 10th gives the 15th.
                    If _case.CaseOpenDate.Date > mdtCurrentDateTime.Date Then
                        Me.cdbFileDate.MaxDate = _case.CaseOpenDate.Date
                    Else
                        Me.cdbFileDate.MaxDate = mdtCurrentDateTime.Date
                    End If
                End If

                ' The appeal panel is brought to the front or sent to the back so it does not
                ' overlap the other controls when hidden.
                If Me.CaseObject.CourtTypePresentation.LowerTribunal Then
                    Me.pnlAppeal.Visible = True
                    pnlAppeal.BringToFront()
                Else
                    Me.pnlAppeal.Visible = False
                    pnlAppeal.SendToBack()
                End If

                ' Only the first parcel is bound, and it goes through the property so the previous
                ' parcel is saved.
                If _case.CaseParcels.Count > 0 Then
                    Me.CaseParcelObject = _case.CaseParcels.FirstOrDefault
                Else
                    CaseParcelObject = Nothing
                End If

            Else
                Me.CaseParcelObject = Nothing
            End If

            _loading = False

            ' The refresh runs after _loading is cleared and the case, parcel and picker bounds
            ' are all set.
            Me.Refresh()
        End Set
    End Property

    Public Overrides Sub Refresh() Implements IGeneralHeader.Refresh
        If Me.DesignMode Then
            MyBase.Refresh()
            Exit Sub
        End If
        MyBase.Refresh()
    End Sub

    Public Event CaseReopened As IGeneralHeader.CaseReopenedEventHandler Implements IGeneralHeader.CaseReopened
    Public Event CaseStatusLookupChanged As IGeneralHeader.CaseStatusLookupChangedEventHandler Implements IGeneralHeader.CaseStatusLookupChanged
    Public Event ManageReopens As IGeneralHeader.ManageReopensEventHandler Implements IGeneralHeader.ManageReopens
    Public Event ReopenCloseDateChanged As IGeneralHeader.ReopenCloseDateChangedEventHandler Implements IGeneralHeader.ReopenCloseDateChanged
    Public Event ReopenDateChanged As IGeneralHeader.ReopenDateChangedEventHandler Implements IGeneralHeader.ReopenDateChanged
    Public Event ReopenReasnLookupChanged As IGeneralHeader.ReopenReasnLookupChangedEventHandler Implements IGeneralHeader.ReopenReasnLookupChanged

    Private _subType As String = String.Empty
    ''' <summary>
    ''' The value is only stored here; nothing in this class reads it.
    ''' </summary>
    Public Property SubType As String Implements IGeneralHeader.SubType
        Get
            Return _subType
        End Get
        Set(value As String)
            _subType = value
        End Set
    End Property

    ''' <summary>
    ''' Drops both references without saving them, unlike the property setters.
    ''' </summary>
    Private Sub DisposeMyStuff()
        _caseParcel = Nothing
        _case = Nothing
    End Sub
End Class
