' Collects the settings for a new scan batch in a modal dialog. The constructor creates an empty
' cScanBatch, sets both date pickers from the database clock and builds the docket code box. Load
' binds the batch type picker to that batch, limits it to the types the user is permitted, and
' applies the caller's preferred type if allowed. Changing the batch type refilters the docket
' code suggestions by group, cached in _docketGroup. OK copies the inputs into ScanBatch and
' closes only if the batch type and page counts pass their checks. The caller then reads
' ScanBatch, FileDate, ScanDuplex, ScanWithUI and PreviewScan.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Imports FENRIZALib.Numbers
Imports System.ComponentModel

Public Class frmScanBatchDate

#Region "Class & Form Level Variables"
    ''' <summary>
    ''' Created empty in the constructor, filled by cmdOk_Click and read by the caller through
    ''' ScanBatch; cmdCancel_Click disposes it.
    ''' </summary>
    Private _batch As cScanBatch
    ''' <summary>
    ''' Batch types returned by GetByPermissions in Load; the picker lists only these, and the
    ''' preferred type is applied only if it is among them. Disposed with the form.
    ''' </summary>
    Private _allowedBatchTypes As cScanBatchTypes = Nothing

    ''' <summary>
    ''' Mirrors chkDuplex through its CheckedChanged handler and is exposed as ScanDuplex.
    ''' </summary>
    Private _duplex As Boolean = False

    ''' <summary>
    ''' Batch type asked for by the caller; Load ignores it when it is 0 or less.
    ''' </summary>
    Private _preferredScanBatchTypeID As Integer = 0

    ''' <summary>
    ''' Group the docket autocomplete list was last built for. It starts at a value unlike the empty
    ''' filter, so the first call to SetCompleteSourceOnDocketCodeBox builds the list even when no
    ''' batch type is chosen.
    ''' </summary>
    Private _docketGroup As String = "-1"

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New(Optional ByVal passedScanbatchTypeID As Integer = 0)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _batch = New cScanBatch(Nothing, Nothing)

        ' Both pickers start at the database clock rather than the local one; FileDate takes the
        ' hour and minute from dtpTime even when dtpTime is hidden.
        dtp.Value = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        dtpTime.Value = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime

        _preferredScanBatchTypeID = passedScanbatchTypeID
        Call SetupIndependentBox()


    End Sub

#End Region

#Region "Properties"

    Public Property ScanBatch() As cScanBatch
        Get
            Return _batch
        End Get
        Set(ByVal Value As cScanBatch)
            _batch = Value
        End Set
    End Property

    Public ReadOnly Property FileDate() As Date
        Get
            ' Joins the date from dtp with the hour and minute from dtpTime; the seconds are
            ' dropped, so 15:07:42 becomes 15:07.
            Return dtp.Value.Date.AddHours(dtpTime.Value.Hour).AddMinutes(dtpTime.Value.Minute)
        End Get
    End Property

    Public ReadOnly Property ScanDuplex() As Boolean
        Get
            Return _duplex
        End Get
    End Property

    Public ReadOnly Property ScanWithUI() As Boolean
        Get
            Return ScanWUICheckBox.Checked
        End Get
    End Property

    Public ReadOnly Property PreviewScan() As Boolean
        Get
            Return PreviewScanCheckBox.Checked
        End Get
    End Property

#End Region

#Region "Methods"

#Region "Form Methods"

    Private Sub SetupIndependentBox()
        ' The docket code box is bound to a fresh cCaseDocket instead of the scan batch;
        ' cmdOk_Click copies its value into DefaultDocketCodeID.
        Dim doc As New cCaseDocket(CourtGlobal.Database, CourtGlobal.Globals)
        pittDocketCode.FENRIZASelectedObject = doc
        pittDocketCode.FENRIZAValueFieldName = "DocketCodeID"
        pittDocketCode.FENRIZALookupDisplayField = "DocketCode"
        pittDocketCode.FENRIZALookupValueField = "DocketCodeID"

        ' A docket code is optional, so the box may be left empty.
        pittDocketCode.FENRIZALookupRequired = False
        pittDocketCode.FENRIZAAllowNull = True

        pittDocketCode.SetTranslationFromFieldDefaults()
        Call SetCompleteSourceOnDocketCodeBox()

        pittDocketCode.FENRIZAShowLookupButton = True

        pittDocketCode.Invalidate()
        pittDocketCode.Update()
    End Sub

    ''' <summary>
    ''' Rebuilds the docket code autocomplete list for the selected batch type's DocketCodeGroup.
    ''' With no type chosen, or a type not in the global list, the filter is empty and every code is
    ''' offered; with group CIV, only codes whose group is CIV or empty are offered, sorted by code.
    ''' </summary>
    Private Sub SetCompleteSourceOnDocketCodeBox()

        Dim docketGroupFilter As String = String.Empty
        Dim batchType As Integer = 0

        If Not pittScanBatchType.Value Is Nothing Then
            batchType = CIntFromObj(pittScanBatchType.Value)
            If CourtGlobal.Globals.ScanBatchTypes.Contains(batchType) Then
                docketGroupFilter = CourtGlobal.Globals.ScanBatchTypes.Item(batchType).DocketCodeGroup.Trim
            End If
        End If

        ' Skips the rebuild when the group is unchanged, for example when switching between two
        ' types that share a group.
        If _docketGroup = docketGroupFilter Then
            Exit Sub
        End If

        Dim codes As List(Of cDocketCode)
        Dim AutoComp As System.Windows.Forms.AutoCompleteStringCollection

        _docketGroup = docketGroupFilter
        AutoComp = New System.Windows.Forms.AutoCompleteStringCollection

        If docketGroupFilter.Trim.Length > 0 Then
            codes = (From x In CourtGlobal.Globals.DocketCodes Where x.DocketCodeGroup = "" OrElse x.DocketCodeGroup = docketGroupFilter Order By x.DocketCode).ToList
        Else
            codes = (From x In CourtGlobal.Globals.DocketCodes Order By x.DocketCode).ToList
        End If

        For Each code As cDocketCode In codes
            AutoComp.Add(code.DocketCode)
        Next

        pittDocketCode.AutoCompleteCustomSource = AutoComp
        pittDocketCode.AutoCompleteSource = AutoCompleteSource.CustomSource

        ' The list is needed only to fill AutoComp, so it is emptied once copied.
        codes.Clear()
        codes = Nothing

    End Sub

#End Region

#Region "Event Methods"

    ''' <summary>
    ''' Disposes the batch built in the constructor, so after Cancel the ScanBatch property returns
    ''' a disposed object.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        _batch.Dispose()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' All inputs are copied into the batch, and the transfer method is saved to user
        ' preferences, before any check, so a click that fails validation still leaves them
        ' changed.
        ScanBatch.FileDate = FileDate
        ScanBatch.Comments = txtComments.Text.Trim
        ScanBatch.ImprintImage = chkImprintImages.Checked
        ScanBatch.DefaultDocketCodeID = CIntFromObj(pittDocketCode.Value)
        ScanBatch.DefaultDocumentCount = CIntFromObj(txtCount.Text.Trim)
        ScanBatch.ExpectedPageCount = CIntFromObj(txtExpectedCount.Text.Trim)
        CourtGlobal.Globals.UserPreferences.UseBufferTransferMethod = rbBuffer.Checked

        ' The batch type is the only required field; the dialog stays open when it is empty.
        If pittScanBatchType.Text.Length = 0 Then
            MessageBox.Show("Please select a batch type!", "No Batch Type Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not String.IsNullOrEmpty(txtExpectedCount.Text) AndAlso Not String.IsNullOrEmpty(txtCount.Text) Then
            ' Pages per document must be no more than the expected page count and must divide it
            ' evenly. For example, 3 per document passes with 12 expected but fails with 10, since
            ' 10 Mod 3 = 1. The check runs only when both boxes hold text; a count of 0 means none.
            If Convert.ToInt32(txtCount.Text) > Convert.ToInt32(txtExpectedCount.Text) OrElse (Convert.ToInt32(txtCount.Text) <> 0 AndAlso Convert.ToInt32(txtExpectedCount.Text) Mod Convert.ToInt32(txtCount.Text) <> 0) Then
                MessageBox.Show("Document Count is greater or does not divide into Expected Page Count!", "Incorrect Page Counts", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Only this path returns OK, after which the caller reads the properties.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmScanBatchDate_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Releases the permitted batch type list taken in Load.
        _allowedBatchTypes.Dispose()
    End Sub

    Private Sub frmScanBatchDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Binds the picker to the batch's ScanBatchTypeID field, so a choice is written into
        ' ScanBatch by the picker rather than in cmdOk_Click.
        With pittScanBatchType
            .FENRIZASelectedObject = ScanBatch
            .FENRIZAValueFieldName = "ScanBatchTypeID"
            .SetTranslationFromFieldDefaults()

            _allowedBatchTypes = CourtGlobal.Globals.ScanBatchTypes.GetByPermissions
            .FENRIZADisplayClassObject = _allowedBatchTypes
            .Init()
        End With

        ' Imprinting and its time picker appear only when central scan imprint is on, and the box
        ' then starts checked.
        chkImprintImages.Visible = CourtGlobal.Globals.Settings.CentralScanImprint
        chkImprintImages.Checked = CourtGlobal.Globals.Settings.CentralScanImprint
        dtpTime.Visible = chkImprintImages.Visible

        ' The two radio buttons are set as opposites from the saved preference, which cmdOk_Click
        ' writes back.
        rbBuffer.Checked = CourtGlobal.Globals.UserPreferences.UseBufferTransferMethod
        rbNative.Checked = Not rbBuffer.Checked

        If _preferredScanBatchTypeID > 0 Then
            If _allowedBatchTypes.Contains(_preferredScanBatchTypeID) Then
                pittScanBatchType.Value = _preferredScanBatchTypeID
            End If
        End If
    End Sub

    Private Sub chkDuplex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDuplex.CheckedChanged
        _duplex = chkDuplex.Checked
    End Sub

    Private Sub txtCount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCount.Validating
        ' Empty text passes, so the count stays optional; non-numeric text cancels leaving the
        ' box, keeping focus there with its text selected.
        If Not String.IsNullOrEmpty(txtCount.Text) AndAlso Not IsPureNumeric(txtCount.Text.Trim) Then
            MessageBox.Show("Please enter a valid integer.", "Invalid Input", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
            txtCount.SelectAll()
            txtCount.Focus()
        End If
    End Sub

    Private Sub txtExpectedCount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtExpectedCount.Validating
        ' Same rule as txtCount_Validating, applied to the expected page count.
        If Not String.IsNullOrEmpty(txtExpectedCount.Text) AndAlso Not IsPureNumeric(txtExpectedCount.Text.Trim) Then
            MessageBox.Show("Please enter a valid integer.", "Invalid Input", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
            txtExpectedCount.SelectAll()
            txtExpectedCount.Focus()
        End If
    End Sub


    Private Sub pittScanBatchType_ValueChanged(sender As Object, e As EventArgs) Handles pittScanBatchType.ValueChanged
        ' Refreshes the docket code suggestions so they follow the new batch type's group.
        Call SetCompleteSourceOnDocketCodeBox()
    End Sub

    Private Sub pittDocketCode_Validating(sender As Object, e As CancelEventArgs) Handles pittDocketCode.Validating
        If Not pittDocketCode.Value Is Nothing Then
            Dim pickedValue As Integer = CIntFromObj(pittDocketCode.Value)
            ' Only positive IDs are looked up in the global docket code list; an inactive code is
            ' reported, the box is reset to 0 and focus stays in it.
            If pickedValue > 0 Then
                If Not CourtGlobal.Globals.DocketCodes.Item(pickedValue).Active Then
                    MessageBox.Show("Docket Cdoe " &
                                    CourtGlobal.Globals.DocketCodes.Item(pickedValue).DocketCode &
                                    "is not active.  Please select another.",
                                    "Inactive Docket Code",
                                    MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                    pittDocketCode.Value = 0
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

#End Region

#End Region


End Class
