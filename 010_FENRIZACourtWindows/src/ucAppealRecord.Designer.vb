Partial Class ucAppealRecord
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAppealRecord))
        Dim UltraToolbar4 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmEntry1")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddEntry")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("UseDocketInfo")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddCase")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddEntry")
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("UseDocketInfo")
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddCase")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmRecord1")
        Dim ControlContainerTool2 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccSkip")
        Dim ControlContainerTool3 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccAutoNumber")
        Dim ButtonTool50 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EntryUp")
        Dim ButtonTool51 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EntryDown")
        Dim PopupMenuTool11 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Options")
        Dim PopupMenuTool12 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tools")
        Dim ButtonTool57 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RedoPages")
        Dim ButtonTool61 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim ButtonTool64 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Finalize")
        Dim ButtonTool65 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FinalizeSelection")
        Dim ControlContainerTool4 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("IncludeEvidence")
        Dim LabelTool18 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblInclude Evidence")
        Dim ControlContainerTool5 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("hideunused")
        Dim LabelTool24 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblHideUnused")
        Dim ControlContainerTool10 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool2")
        Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool2")
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ControlContainerTool11 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool5")
        Dim LabelTool9 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Generate As PDF")
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ControlContainerTool16 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("chkOCRPDF")
        Dim LabelTool10 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("OCR PDF")
        Dim LabelTool13 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("DocumentCount")
        Dim ButtonTool156 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EntryUp")
        Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool157 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EntryDown")
        Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool167 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("HideEntry")
        Dim ButtonTool172 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim Appearance179 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance180 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool188 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SplitEntry")
        Dim Appearance181 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance186 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool214 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Number")
        Dim Appearance190 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance193 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool216 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RedoPages")
        Dim Appearance202 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance208 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool15 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tools")
        Dim ButtonTool238 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Transcript")
        Dim ButtonTool255 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SplitEntry")
        Dim ButtonTool282 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("HideEntry")
        Dim ButtonTool300 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MergeEntry")
        Dim ButtonTool303 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Number")
        Dim ButtonTool327 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("newsequence")
        Dim ButtonTool355 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AllCases")
        Dim ButtonTool356 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Transcript")
        Dim ButtonTool367 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MergeEntry")
        Dim ButtonTool400 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Finalize")
        Dim Appearance414 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance418 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool16 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Options")
        Dim ButtonTool432 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeStartVol")
        Dim ButtonTool433 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeStartPage")
        Dim ButtonTool497 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteEntry")
        Dim PopupMenuTool20 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Insert")
        Dim ButtonTool557 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IncludeProgressDocket")
        Dim ButtonTool63 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteEntry")
        Dim PopupMenuTool13 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Insert")
        Dim ButtonTool58 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertNormal")
        Dim ButtonTool59 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertVolume")
        Dim ButtonTool60 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertCaseNumber")
        Dim ButtonTool66 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertTranscript")
        Dim ButtonTool67 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertVolume")
        Dim ButtonTool68 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertCaseNumber")
        Dim ButtonTool69 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertTranscript")
        Dim ButtonTool70 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("InsertNormal")
        Dim LabelTool17 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblHideUnused")
        Dim Appearance276 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ControlContainerTool6 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("hideunused")
        Dim ButtonTool137 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeStartVol")
        Dim ButtonTool138 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("newsequence")
        Dim ButtonTool352 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeStartPage")
        Dim StateButtonTool1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("SkipEntry", "")
        Dim ControlContainerTool12 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccSkip")
        Dim ControlContainerTool13 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccAutoNumber")
        Dim ControlContainerTool14 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("IncludeEvidence")
        Dim LabelTool22 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblInclude Evidence")
        Dim Appearance345 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance346 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim LabelTool23 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("DocumentCount")
        Dim ButtonTool71 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IncludeProgressDocket")
        Dim ControlContainerTool17 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool1")
        Dim ControlContainerTool18 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool2")
        Dim ControlContainerTool19 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool3")
        Dim ControlContainerTool20 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool4")
        Dim LabelTool26 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool1")
        Dim LabelTool27 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("UseRedactedImages")
        Dim LabelTool28 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblUseRedactedImages")
        Dim LabelTool29 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool2")
        Dim LabelTool30 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool3")
        Dim ControlContainerTool21 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool5")
        Dim LabelTool31 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Generate As PDF")
        Dim ButtonTool72 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FinalizeSelection")
        Dim Appearance504 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ControlContainerTool22 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool6")
        Dim LabelTool32 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("OCR PDF")
        Dim Appearance505 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ControlContainerTool23 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("chkOCRPDF")
        Dim ControlContainerTool24 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ControlContainerTool7")
        Me.chkHideUnused = New System.Windows.Forms.CheckBox()
        Me.cboCases = New System.Windows.Forms.ComboBox()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.spMainVertical = New System.Windows.Forms.SplitContainer()
        Me.pnlMainVertical_Left_Base = New System.Windows.Forms.Panel()
        Me.chkRedact = New System.Windows.Forms.CheckBox()
        Me.fgEntry = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkIncludeEvidence = New System.Windows.Forms.CheckBox()
        Me.chkToggleSkipAll = New System.Windows.Forms.CheckBox()
        Me.chkToggleAutoNumberAll = New System.Windows.Forms.CheckBox()
        Me.pdf = New System.Windows.Forms.CheckBox()
        Me.pnlspVerticalMain_Right_Base = New System.Windows.Forms.Panel()
        Me.spRightHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pnlspRightHorizontal_Top_Base = New System.Windows.Forms.Panel()
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblDocketDate = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkTranscript = New System.Windows.Forms.CheckBox()
        Me.lblDocketEntryCaseNumber = New System.Windows.Forms.Label()
        Me.lblNewEntryCaseNumber = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkMerge = New System.Windows.Forms.CheckBox()
        Me.txtDocketText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNewEntryText = New System.Windows.Forms.TextBox()
        Me.dtpNewEntryDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmEntry = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlspHorizontalRight_Bottom_Base = New System.Windows.Forms.Panel()
        Me.pnlEntryView = New System.Windows.Forms.Panel()
        Me.ImageContainerPanel = New System.Windows.Forms.Panel()
        Me.pnlNoDisplay = New System.Windows.Forms.Panel()
        Me.lblFileType = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.utmView = New FENRIZA.Court.CourtControls.ucutmView()
        Me.pnlCaseView = New System.Windows.Forms.Panel()
        Me.chkUseRedact = New System.Windows.Forms.CheckBox()
        Me.utmRecord = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.IX = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        Me._ucAppealRecord_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucAppealRecord_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucAppealRecord_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.chkOCRPDF = New System.Windows.Forms.CheckBox()
        Me.pnlBase.SuspendLayout()
        CType(Me.spMainVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spMainVertical.Panel1.SuspendLayout()
        Me.spMainVertical.Panel2.SuspendLayout()
        Me.spMainVertical.SuspendLayout()
        Me.pnlMainVertical_Left_Base.SuspendLayout()
        CType(Me.fgEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlspVerticalMain_Right_Base.SuspendLayout()
        CType(Me.spRightHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spRightHorizontal.Panel1.SuspendLayout()
        Me.spRightHorizontal.Panel2.SuspendLayout()
        Me.spRightHorizontal.SuspendLayout()
        Me.pnlspRightHorizontal_Top_Base.SuspendLayout()
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.SuspendLayout()
        CType(Me.utmEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlspHorizontalRight_Bottom_Base.SuspendLayout()
        Me.pnlEntryView.SuspendLayout()
        Me.pnlNoDisplay.SuspendLayout()
        CType(Me.utmRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkHideUnused
        '
        Me.chkHideUnused.AutoSize = True
        Me.chkHideUnused.Location = New System.Drawing.Point(249, 562)
        Me.chkHideUnused.Name = "chkHideUnused"
        Me.chkHideUnused.Size = New System.Drawing.Size(15, 14)
        Me.chkHideUnused.TabIndex = 11
        Me.chkHideUnused.UseVisualStyleBackColor = True
        '
        'cboCases
        '
        Me.cboCases.AccessibleDescription = ""
        Me.cboCases.FormattingEnabled = True
        Me.cboCases.Location = New System.Drawing.Point(84, 96)
        Me.cboCases.Name = "cboCases"
        Me.cboCases.Size = New System.Drawing.Size(134, 21)
        Me.cboCases.TabIndex = 21
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.spMainVertical)
        Me.pnlBase.Controls.Add(Me.chkUseRedact)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 77)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1042, 537)
        Me.pnlBase.TabIndex = 0
        '
        'spMainVertical
        '
        Me.spMainVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMainVertical.Location = New System.Drawing.Point(0, 0)
        Me.spMainVertical.Name = "spMainVertical"
        '
        'spMainVertical.Panel1
        '
        Me.spMainVertical.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.spMainVertical.Panel1.Controls.Add(Me.pnlMainVertical_Left_Base)
        Me.spMainVertical.Panel1.Padding = New System.Windows.Forms.Padding(1)
        '
        'spMainVertical.Panel2
        '
        Me.spMainVertical.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.spMainVertical.Panel2.Controls.Add(Me.pnlspVerticalMain_Right_Base)
        Me.spMainVertical.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.spMainVertical.Size = New System.Drawing.Size(1042, 537)
        Me.spMainVertical.SplitterDistance = 760
        Me.spMainVertical.SplitterWidth = 3
        Me.spMainVertical.TabIndex = 0
        '
        'pnlMainVertical_Left_Base
        '
        Me.pnlMainVertical_Left_Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMainVertical_Left_Base.Controls.Add(Me.chkOCRPDF)
        Me.pnlMainVertical_Left_Base.Controls.Add(Me.chkRedact)
        Me.pnlMainVertical_Left_Base.Controls.Add(Me.fgEntry)
        Me.pnlMainVertical_Left_Base.Controls.Add(Me.chkIncludeEvidence)
        Me.pnlMainVertical_Left_Base.Controls.Add(Me.chkHideUnused)
        Me.pnlMainVertical_Left_Base.Controls.Add(Me.chkToggleSkipAll)
        Me.pnlMainVertical_Left_Base.Controls.Add(Me.chkToggleAutoNumberAll)
        Me.pnlMainVertical_Left_Base.Controls.Add(Me.pdf)
        Me.pnlMainVertical_Left_Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMainVertical_Left_Base.Location = New System.Drawing.Point(1, 1)
        Me.pnlMainVertical_Left_Base.Name = "pnlMainVertical_Left_Base"
        Me.pnlMainVertical_Left_Base.Size = New System.Drawing.Size(758, 535)
        Me.pnlMainVertical_Left_Base.TabIndex = 0
        '
        'chkRedact
        '
        Me.chkRedact.AutoSize = True
        Me.chkRedact.Location = New System.Drawing.Point(-10000, -10000)
        Me.chkRedact.Name = "chkRedact"
        Me.chkRedact.Size = New System.Drawing.Size(15, 14)
        Me.chkRedact.TabIndex = 27
        Me.chkRedact.UseVisualStyleBackColor = True
        '
        'fgEntry
        '
        Me.fgEntry.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.fgEntry.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgEntry.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgEntry.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEntry.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgEntry.ColumnInfo = resources.GetString("fgEntry.ColumnInfo")
        Me.fgEntry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgEntry.DragMode = C1.Win.C1FlexGrid.DragModeEnum.AutomaticMove
        Me.fgEntry.ExtendLastCol = True
        Me.fgEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgEntry.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEntry.Location = New System.Drawing.Point(0, 0)
        Me.fgEntry.Name = "fgEntry"
        Me.fgEntry.Rows.Count = 1
        Me.fgEntry.Rows.DefaultSize = 19
        Me.fgEntry.Rows.MinSize = 20
        Me.fgEntry.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgEntry.Size = New System.Drawing.Size(758, 535)
        Me.fgEntry.StyleInfo = resources.GetString("fgEntry.StyleInfo")
        Me.fgEntry.TabIndex = 6
        '
        'chkIncludeEvidence
        '
        Me.chkIncludeEvidence.AutoSize = True
        Me.chkIncludeEvidence.BackColor = System.Drawing.Color.AliceBlue
        Me.chkIncludeEvidence.Location = New System.Drawing.Point(84, 478)
        Me.chkIncludeEvidence.Name = "chkIncludeEvidence"
        Me.chkIncludeEvidence.Size = New System.Drawing.Size(15, 14)
        Me.chkIncludeEvidence.TabIndex = 22
        Me.chkIncludeEvidence.UseVisualStyleBackColor = False
        '
        'chkToggleSkipAll
        '
        Me.chkToggleSkipAll.AutoSize = True
        Me.chkToggleSkipAll.Location = New System.Drawing.Point(92, 420)
        Me.chkToggleSkipAll.Name = "chkToggleSkipAll"
        Me.chkToggleSkipAll.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.chkToggleSkipAll.Size = New System.Drawing.Size(20, 14)
        Me.chkToggleSkipAll.TabIndex = 16
        Me.chkToggleSkipAll.UseVisualStyleBackColor = False
        '
        'chkToggleAutoNumberAll
        '
        Me.chkToggleAutoNumberAll.AutoSize = True
        Me.chkToggleAutoNumberAll.Location = New System.Drawing.Point(133, 420)
        Me.chkToggleAutoNumberAll.Name = "chkToggleAutoNumberAll"
        Me.chkToggleAutoNumberAll.Size = New System.Drawing.Size(15, 14)
        Me.chkToggleAutoNumberAll.TabIndex = 17
        Me.chkToggleAutoNumberAll.UseVisualStyleBackColor = True
        '
        'pdf
        '
        Me.pdf.AutoSize = True
        Me.pdf.Location = New System.Drawing.Point(-10000, -10000)
        Me.pdf.Name = "pdf"
        Me.pdf.Size = New System.Drawing.Size(15, 14)
        Me.pdf.TabIndex = 32
        Me.pdf.UseVisualStyleBackColor = True
        '
        'pnlspVerticalMain_Right_Base
        '
        Me.pnlspVerticalMain_Right_Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlspVerticalMain_Right_Base.Controls.Add(Me.spRightHorizontal)
        Me.pnlspVerticalMain_Right_Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlspVerticalMain_Right_Base.Location = New System.Drawing.Point(1, 1)
        Me.pnlspVerticalMain_Right_Base.Name = "pnlspVerticalMain_Right_Base"
        Me.pnlspVerticalMain_Right_Base.Size = New System.Drawing.Size(277, 535)
        Me.pnlspVerticalMain_Right_Base.TabIndex = 0
        '
        'spRightHorizontal
        '
        Me.spRightHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spRightHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.spRightHorizontal.Name = "spRightHorizontal"
        Me.spRightHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spRightHorizontal.Panel1
        '
        Me.spRightHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.spRightHorizontal.Panel1.Controls.Add(Me.pnlspRightHorizontal_Top_Base)
        Me.spRightHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'spRightHorizontal.Panel2
        '
        Me.spRightHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.spRightHorizontal.Panel2.Controls.Add(Me.pnlspHorizontalRight_Bottom_Base)
        Me.spRightHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.spRightHorizontal.Size = New System.Drawing.Size(277, 535)
        Me.spRightHorizontal.SplitterDistance = 25
        Me.spRightHorizontal.SplitterWidth = 3
        Me.spRightHorizontal.TabIndex = 0
        '
        'pnlspRightHorizontal_Top_Base
        '
        Me.pnlspRightHorizontal_Top_Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlspRightHorizontal_Top_Base.Controls.Add(Me.pnlspRightHorizontal_Top_Base_Fill_Panel)
        Me.pnlspRightHorizontal_Top_Base.Controls.Add(Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left)
        Me.pnlspRightHorizontal_Top_Base.Controls.Add(Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right)
        Me.pnlspRightHorizontal_Top_Base.Controls.Add(Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom)
        Me.pnlspRightHorizontal_Top_Base.Controls.Add(Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top)
        Me.pnlspRightHorizontal_Top_Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlspRightHorizontal_Top_Base.Location = New System.Drawing.Point(0, 0)
        Me.pnlspRightHorizontal_Top_Base.Name = "pnlspRightHorizontal_Top_Base"
        Me.pnlspRightHorizontal_Top_Base.Size = New System.Drawing.Size(277, 24)
        Me.pnlspRightHorizontal_Top_Base.TabIndex = 0
        '
        'pnlspRightHorizontal_Top_Base_Fill_Panel
        '
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label10)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.lblDocketDate)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label9)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.chkTranscript)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.lblDocketEntryCaseNumber)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.lblNewEntryCaseNumber)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label8)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.chkMerge)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.txtDocketText)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label1)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label5)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label7)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.txtNewEntryText)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.dtpNewEntryDate)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label6)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label4)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.cboCases)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label3)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label2)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Name = "pnlspRightHorizontal_Top_Base_Fill_Panel"
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.Size = New System.Drawing.Size(277, 0)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 161)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Date"
        '
        'lblDocketDate
        '
        Me.lblDocketDate.AutoSize = True
        Me.lblDocketDate.Location = New System.Drawing.Point(7, 177)
        Me.lblDocketDate.Name = "lblDocketDate"
        Me.lblDocketDate.Size = New System.Drawing.Size(59, 13)
        Me.lblDocketDate.TabIndex = 36
        Me.lblDocketDate.Text = "5/29/2009"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Date"
        '
        'chkTranscript
        '
        Me.chkTranscript.AutoSize = True
        Me.chkTranscript.Location = New System.Drawing.Point(431, 10)
        Me.chkTranscript.Name = "chkTranscript"
        Me.chkTranscript.Size = New System.Drawing.Size(73, 17)
        Me.chkTranscript.TabIndex = 34
        Me.chkTranscript.Text = "Transcript"
        Me.chkTranscript.UseVisualStyleBackColor = True
        '
        'lblDocketEntryCaseNumber
        '
        Me.lblDocketEntryCaseNumber.AutoSize = True
        Me.lblDocketEntryCaseNumber.Location = New System.Drawing.Point(7, 148)
        Me.lblDocketEntryCaseNumber.Name = "lblDocketEntryCaseNumber"
        Me.lblDocketEntryCaseNumber.Size = New System.Drawing.Size(86, 13)
        Me.lblDocketEntryCaseNumber.TabIndex = 33
        Me.lblDocketEntryCaseNumber.Text = "2008-000111-CF"
        '
        'lblNewEntryCaseNumber
        '
        Me.lblNewEntryCaseNumber.AutoSize = True
        Me.lblNewEntryCaseNumber.Location = New System.Drawing.Point(7, 34)
        Me.lblNewEntryCaseNumber.Name = "lblNewEntryCaseNumber"
        Me.lblNewEntryCaseNumber.Size = New System.Drawing.Size(86, 13)
        Me.lblNewEntryCaseNumber.TabIndex = 32
        Me.lblNewEntryCaseNumber.Text = "2008-000111-CF"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(158, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Text"
        '
        'chkMerge
        '
        Me.chkMerge.AutoSize = True
        Me.chkMerge.Location = New System.Drawing.Point(10, 119)
        Me.chkMerge.Name = "chkMerge"
        Me.chkMerge.Size = New System.Drawing.Size(88, 17)
        Me.chkMerge.TabIndex = 30
        Me.chkMerge.Text = "Merge Cases"
        Me.chkMerge.UseVisualStyleBackColor = True
        '
        'txtDocketText
        '
        Me.txtDocketText.Location = New System.Drawing.Point(155, 141)
        Me.txtDocketText.Multiline = True
        Me.txtDocketText.Name = "txtDocketText"
        Me.txtDocketText.ReadOnly = True
        Me.txtDocketText.Size = New System.Drawing.Size(420, 54)
        Me.txtDocketText.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-36, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Date"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Case Number"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(219, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(249, 20)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "DOCKET ENTRY FOR IMAGE"
        '
        'txtNewEntryText
        '
        Me.txtNewEntryText.Location = New System.Drawing.Point(155, 31)
        Me.txtNewEntryText.Multiline = True
        Me.txtNewEntryText.Name = "txtNewEntryText"
        Me.txtNewEntryText.Size = New System.Drawing.Size(420, 54)
        Me.txtNewEntryText.TabIndex = 27
        '
        'dtpNewEntryDate
        '
        Me.dtpNewEntryDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNewEntryDate.Location = New System.Drawing.Point(10, 64)
        Me.dtpNewEntryDate.Name = "dtpNewEntryDate"
        Me.dtpNewEntryDate.Size = New System.Drawing.Size(101, 20)
        Me.dtpNewEntryDate.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(219, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(173, 20)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "NEW INDEX ENTRY"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(576, 17)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "______________________________________________________________________________________________________________"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(158, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Text"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-36, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Date"
        '
        '_pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left
        '
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left.Name = "_pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left"
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 0)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmEntry
        '
        'utmEntry
        '
        Me.utmEntry.DesignerFlags = 1
        Me.utmEntry.DockWithinContainer = Me.pnlspRightHorizontal_Top_Base
        Me.utmEntry.SettingsKey = "ucAppealRecord.utmEntry"
        Me.utmEntry.ShowFullMenusDelay = 500
        Me.utmEntry.ShowQuickCustomizeButton = False
        Me.utmEntry.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar4.DockedColumn = 0
        UltraToolbar4.DockedRow = 0
        UltraToolbar4.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool18, ButtonTool19, ButtonTool20})
        UltraToolbar4.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar4.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.NoGlyph
        UltraToolbar4.Text = "utmEntry1"
        Me.utmEntry.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar4})
        Appearance73.Image = My.Resources.Resources.ArrowLeft_32
        ButtonTool21.SharedPropsInternal.AppearancesLarge.Appearance = Appearance73
        Appearance74.Image = My.Resources.Resources.ArrowLeft_16
        ButtonTool21.SharedPropsInternal.AppearancesSmall.Appearance = Appearance74
        ButtonTool21.SharedPropsInternal.Caption = "Add Entry"
        Appearance75.Image = My.Resources.Resources.ArrowUp_32
        ButtonTool22.SharedPropsInternal.AppearancesLarge.Appearance = Appearance75
        Appearance76.Image = My.Resources.Resources.ArrowUp_16
        ButtonTool22.SharedPropsInternal.AppearancesSmall.Appearance = Appearance76
        ButtonTool22.SharedPropsInternal.Caption = "Use Docket Info"
        Appearance77.Image = My.Resources.Resources.AddCharge_32
        ButtonTool23.SharedPropsInternal.AppearancesLarge.Appearance = Appearance77
        Appearance78.Image = My.Resources.Resources.AddCharge_16
        ButtonTool23.SharedPropsInternal.AppearancesSmall.Appearance = Appearance78
        ButtonTool23.SharedPropsInternal.Caption = "Add Case"
        Me.utmEntry.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool21, ButtonTool22, ButtonTool23})
        '
        '_pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right
        '
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(277, 28)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right.Name = "_pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right"
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 0)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmEntry
        '
        '_pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom
        '
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 24)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.Name = "_pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom"
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(277, 0)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmEntry
        '
        '_pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top
        '
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top.Name = "_pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top"
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(277, 28)
        Me._pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmEntry
        '
        'pnlspHorizontalRight_Bottom_Base
        '
        Me.pnlspHorizontalRight_Bottom_Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlspHorizontalRight_Bottom_Base.Controls.Add(Me.pnlEntryView)
        Me.pnlspHorizontalRight_Bottom_Base.Controls.Add(Me.pnlCaseView)
        Me.pnlspHorizontalRight_Bottom_Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlspHorizontalRight_Bottom_Base.Location = New System.Drawing.Point(0, 1)
        Me.pnlspHorizontalRight_Bottom_Base.Name = "pnlspHorizontalRight_Bottom_Base"
        Me.pnlspHorizontalRight_Bottom_Base.Size = New System.Drawing.Size(277, 506)
        Me.pnlspHorizontalRight_Bottom_Base.TabIndex = 0
        '
        'pnlEntryView
        '
        Me.pnlEntryView.Controls.Add(Me.ImageContainerPanel)
        Me.pnlEntryView.Controls.Add(Me.pnlNoDisplay)
        Me.pnlEntryView.Controls.Add(Me.utmView)
        Me.pnlEntryView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEntryView.Location = New System.Drawing.Point(0, 0)
        Me.pnlEntryView.Name = "pnlEntryView"
        Me.pnlEntryView.Size = New System.Drawing.Size(277, 506)
        Me.pnlEntryView.TabIndex = 2
        '
        'ImageContainerPanel
        '
        Me.ImageContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageContainerPanel.Location = New System.Drawing.Point(0, 57)
        Me.ImageContainerPanel.Name = "ImageContainerPanel"
        Me.ImageContainerPanel.Size = New System.Drawing.Size(277, 449)
        Me.ImageContainerPanel.TabIndex = 1
        '
        'pnlNoDisplay
        '
        Me.pnlNoDisplay.Controls.Add(Me.lblFileType)
        Me.pnlNoDisplay.Controls.Add(Me.Label11)
        Me.pnlNoDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNoDisplay.Location = New System.Drawing.Point(0, 57)
        Me.pnlNoDisplay.Name = "pnlNoDisplay"
        Me.pnlNoDisplay.Size = New System.Drawing.Size(277, 449)
        Me.pnlNoDisplay.TabIndex = 2
        '
        'lblFileType
        '
        Me.lblFileType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileType.AutoSize = True
        Me.lblFileType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileType.Location = New System.Drawing.Point(226, 177)
        Me.lblFileType.Name = "lblFileType"
        Me.lblFileType.Size = New System.Drawing.Size(70, 16)
        Me.lblFileType.TabIndex = 1
        Me.lblFileType.Text = "(.WAV file)"
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(89, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(355, 20)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "This document cannot be displayed in this viewer."
        '
        'utmView
        '
        Me.utmView.Dock = System.Windows.Forms.DockStyle.Top
        Me.utmView.Location = New System.Drawing.Point(0, 0)
        Me.utmView.Name = "utmView"
        Me.utmView.Size = New System.Drawing.Size(277, 57)
        Me.utmView.TabIndex = 0
        '
        'pnlCaseView
        '
        Me.pnlCaseView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseView.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseView.Name = "pnlCaseView"
        Me.pnlCaseView.Size = New System.Drawing.Size(277, 506)
        Me.pnlCaseView.TabIndex = 1
        '
        'chkUseRedact
        '
        Me.chkUseRedact.AutoSize = True
        Me.chkUseRedact.Location = New System.Drawing.Point(-10000, -10000)
        Me.chkUseRedact.Name = "chkUseRedact"
        Me.chkUseRedact.Size = New System.Drawing.Size(81, 17)
        Me.chkUseRedact.TabIndex = 27
        Me.chkUseRedact.Text = "CheckBox1"
        Me.chkUseRedact.UseVisualStyleBackColor = True
        '
        'utmRecord
        '
        Me.utmRecord.DesignerFlags = 1
        Me.utmRecord.DockWithinContainer = Me
        Me.utmRecord.SettingsKey = "ucAppealRecord.utmRecord"
        Me.utmRecord.ShowFullMenusDelay = 500
        Me.utmRecord.ShowQuickCustomizeButton = False
        Me.utmRecord.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        UltraToolbar2.FloatingLocation = New System.Drawing.Point(331, 309)
        UltraToolbar2.FloatingSize = New System.Drawing.Size(224, 116)
        ControlContainerTool2.ControlName = "chkToggleSkipAll"
        ControlContainerTool2.InstanceProps.Width = 20
        ControlContainerTool3.ControlName = "chkToggleAutoNumberAll"
        ControlContainerTool3.InstanceProps.Width = 15
        PopupMenuTool11.InstanceProps.IsFirstInGroup = True
        PopupMenuTool12.InstanceProps.IsFirstInGroup = True
        ButtonTool57.InstanceProps.IsFirstInGroup = True
        ButtonTool61.InstanceProps.IsFirstInGroup = True
        ControlContainerTool4.ControlName = "chkIncludeEvidence"
        ControlContainerTool4.InstanceProps.IsFirstInGroup = True
        ControlContainerTool4.InstanceProps.Width = 15
        LabelTool18.InstanceProps.Width = 105
        ControlContainerTool5.ControlName = "chkHideUnused"
        ControlContainerTool5.InstanceProps.IsFirstInGroup = True
        ControlContainerTool5.InstanceProps.Width = 15
        LabelTool24.InstanceProps.Width = 116
        ControlContainerTool10.ControlName = "chkRedact"
        ControlContainerTool10.InstanceProps.IsFirstInGroup = True
        ControlContainerTool10.InstanceProps.Width = 15
        Appearance94.TextHAlignAsString = "Left"
        LabelTool3.InstanceProps.AppearancesSmall.Appearance = Appearance94
        ControlContainerTool11.ControlName = "pdf"
        ControlContainerTool11.InstanceProps.IsFirstInGroup = True
        ControlContainerTool11.InstanceProps.Width = 23
        Appearance106.TextHAlignAsString = "Left"
        LabelTool9.InstanceProps.AppearancesSmall.Appearance = Appearance106
        LabelTool9.InstanceProps.Width = 114
        ControlContainerTool16.ControlName = "chkOCRPDF"
        ControlContainerTool16.InstanceProps.Width = 23
        LabelTool10.InstanceProps.Width = 63
        LabelTool13.InstanceProps.Width = 123
        UltraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ControlContainerTool2, ControlContainerTool3, ButtonTool50, ButtonTool51, PopupMenuTool11, PopupMenuTool12, ButtonTool57, ButtonTool61, ButtonTool64, ButtonTool65, ControlContainerTool4, LabelTool18, ControlContainerTool5, LabelTool24, ControlContainerTool10, LabelTool3, ControlContainerTool11, LabelTool9, ControlContainerTool16, LabelTool10, LabelTool13})
        UltraToolbar2.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar2.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.NoGlyph
        UltraToolbar2.Text = "utmRecord1"
        Me.utmRecord.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar2})
        Me.utmRecord.ToolbarSettings.PaddingLeft = 33
        Appearance163.Image = My.Resources.Resources.Navigation_Blue_Up_32
        ButtonTool156.SharedPropsInternal.AppearancesLarge.Appearance = Appearance163
        Appearance164.Image = My.Resources.Resources.Navigation_Blue_Up_16
        ButtonTool156.SharedPropsInternal.AppearancesSmall.Appearance = Appearance164
        ButtonTool156.SharedPropsInternal.Caption = "Move Entry Up"
        Appearance165.Image = My.Resources.Resources.Navigation_Blue_Down_32
        ButtonTool157.SharedPropsInternal.AppearancesLarge.Appearance = Appearance165
        Appearance166.Image = My.Resources.Resources.Navigation_Blue_Down_16
        ButtonTool157.SharedPropsInternal.AppearancesSmall.Appearance = Appearance166
        ButtonTool157.SharedPropsInternal.Caption = "Move Entry Down"
        ButtonTool167.SharedPropsInternal.Caption = "Hide Entry            Ctrl+H"
        ButtonTool167.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance179.Image = My.Resources.Resources.Save_32
        ButtonTool172.SharedPropsInternal.AppearancesLarge.Appearance = Appearance179
        Appearance180.Image = My.Resources.Resources.Save_16
        ButtonTool172.SharedPropsInternal.AppearancesSmall.Appearance = Appearance180
        ButtonTool172.SharedPropsInternal.Caption = "Save"
        Appearance181.Image = My.Resources.Resources.Copy_32
        ButtonTool188.SharedPropsInternal.AppearancesLarge.Appearance = Appearance181
        Appearance186.Image = My.Resources.Resources.Copy_32
        ButtonTool188.SharedPropsInternal.AppearancesSmall.Appearance = Appearance186
        ButtonTool188.SharedPropsInternal.Caption = "Split Entry             Ctrl+R "
        Appearance190.Image = My.Resources.Resources.Status_Flag_Red_32
        ButtonTool214.SharedPropsInternal.AppearancesLarge.Appearance = Appearance190
        Appearance193.Image = My.Resources.Resources.Status_Flag_Red_16
        ButtonTool214.SharedPropsInternal.AppearancesSmall.Appearance = Appearance193
        ButtonTool214.SharedPropsInternal.Caption = "Manually Number This Entry"
        Appearance202.Image = My.Resources.Resources.Symbol_Refresh_32
        ButtonTool216.SharedPropsInternal.AppearancesLarge.Appearance = Appearance202
        Appearance208.Image = My.Resources.Resources.Symbol_Refresh_16
        ButtonTool216.SharedPropsInternal.AppearancesSmall.Appearance = Appearance208
        ButtonTool216.SharedPropsInternal.Caption = "Redo Pages"
        PopupMenuTool15.SharedPropsInternal.Caption = "Tools"
        PopupMenuTool15.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ButtonTool303.InstanceProps.IsFirstInGroup = True
        PopupMenuTool15.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool238, ButtonTool255, ButtonTool282, ButtonTool300, ButtonTool303, ButtonTool327})
        ButtonTool355.SharedPropsInternal.Caption = "Mark entry as 'All Cases'"
        ButtonTool356.SharedPropsInternal.Caption = "Mark entry as Transcript"
        ButtonTool367.SharedPropsInternal.Caption = "Merge Entry"
        Appearance414.Image = My.Resources.Resources.Stock_Certificate_32
        ButtonTool400.SharedPropsInternal.AppearancesLarge.Appearance = Appearance414
        Appearance418.Image = My.Resources.Resources.Stock_Certificate_16
        ButtonTool400.SharedPropsInternal.AppearancesSmall.Appearance = Appearance418
        ButtonTool400.SharedPropsInternal.Caption = "Finalize"
        PopupMenuTool16.SharedPropsInternal.Caption = "Options"
        ButtonTool497.InstanceProps.IsFirstInGroup = True
        ButtonTool557.InstanceProps.IsFirstInGroup = True
        PopupMenuTool16.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool432, ButtonTool433, ButtonTool497, PopupMenuTool20, ButtonTool557})
        ButtonTool63.SharedPropsInternal.Caption = "Delete Entry"
        PopupMenuTool13.SharedPropsInternal.Caption = "Insert Entry"
        PopupMenuTool13.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool58, ButtonTool59, ButtonTool60, ButtonTool66})
        ButtonTool67.SharedPropsInternal.Caption = "Volume Entry"
        ButtonTool68.SharedPropsInternal.Caption = "Casenumber Entry"
        ButtonTool69.SharedPropsInternal.Caption = "Transcript Entry"
        ButtonTool70.SharedPropsInternal.Caption = "Normal Entry"
        Appearance276.TextHAlignAsString = "Left"
        LabelTool17.SharedPropsInternal.AppearancesSmall.Appearance = Appearance276
        LabelTool17.SharedPropsInternal.Caption = "Hide Unused Rows"
        LabelTool17.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        LabelTool17.SharedPropsInternal.Width = 35
        ControlContainerTool6.ControlName = "chkHideUnused"
        ControlContainerTool6.SharedPropsInternal.Width = 15
        ButtonTool137.SharedPropsInternal.Caption = "Change Starting Volume Number"
        ButtonTool138.SharedPropsInternal.Caption = "Manually Assign Starting Page Number For This Entry "
        ButtonTool352.SharedPropsInternal.Caption = "Change Starting Page Number"
        StateButtonTool1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ControlContainerTool12.ControlName = "chkToggleSkipAll"
        ControlContainerTool12.SharedPropsInternal.Caption = "   "
        ControlContainerTool12.SharedPropsInternal.Width = 20
        ControlContainerTool13.ControlName = "chkToggleAutoNumberAll"
        ControlContainerTool13.SharedPropsInternal.Width = 15
        ControlContainerTool14.ControlName = "chkIncludeEvidence"
        ControlContainerTool14.SharedPropsInternal.Caption = "Include Evidence"
        ControlContainerTool14.SharedPropsInternal.Width = 15
        Appearance345.TextHAlignAsString = "Left"
        LabelTool22.SharedPropsInternal.AppearancesLarge.Appearance = Appearance345
        Appearance346.TextHAlignAsString = "Left"
        LabelTool22.SharedPropsInternal.AppearancesSmall.Appearance = Appearance346
        LabelTool22.SharedPropsInternal.Caption = "Include Evidence"
        LabelTool22.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        LabelTool23.SharedPropsInternal.Caption = "Document Count"
        LabelTool23.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ButtonTool71.SharedPropsInternal.Caption = "Include Progress Docket"
        ButtonTool71.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ControlContainerTool17.ControlName = "chkUseRedact"
        ControlContainerTool17.SharedPropsInternal.Caption = "ControlContainerTool1"
        ControlContainerTool17.SharedPropsInternal.Width = 89
        ControlContainerTool18.ControlName = "chkRedact"
        ControlContainerTool18.SharedPropsInternal.Width = 15
        ControlContainerTool19.SharedPropsInternal.Caption = "ControlContainerTool3"
        ControlContainerTool20.SharedPropsInternal.Caption = "Use Redacted Images"
        ControlContainerTool20.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        LabelTool26.SharedPropsInternal.Caption = "Use Redacted Images"
        LabelTool26.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        LabelTool27.SharedPropsInternal.Caption = "Use Redacted Images"
        LabelTool28.SharedPropsInternal.Caption = "Use Redacted Images"
        LabelTool29.SharedPropsInternal.Caption = "Use Redacted Images"
        LabelTool29.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        LabelTool30.SharedPropsInternal.Caption = "LabelTool3"
        ControlContainerTool21.ControlName = "pdf"
        ControlContainerTool21.SharedPropsInternal.Caption = "ControlContainerTool5"
        ControlContainerTool21.SharedPropsInternal.Width = 23
        LabelTool31.SharedPropsInternal.Caption = "Generate As PDF"
        LabelTool31.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ButtonTool72.SharedPropsInternal.AccessibleDescription = "Finalize Selection"
        Appearance504.Image = My.Resources.Resources.Bond_Add_16
        ButtonTool72.SharedPropsInternal.AppearancesSmall.Appearance = Appearance504
        ButtonTool72.SharedPropsInternal.Caption = "Finalize Selection"
        ButtonTool72.SharedPropsInternal.ToolTipText = "Finalize Selection"
        ControlContainerTool22.SharedPropsInternal.Caption = "ControlContainerTool6"
        Appearance505.TextHAlignAsString = "Left"
        LabelTool32.SharedPropsInternal.AppearancesSmall.Appearance = Appearance505
        LabelTool32.SharedPropsInternal.Caption = "OCR PDF"
        LabelTool32.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ControlContainerTool23.ControlName = "chkOCRPDF"
        ControlContainerTool23.SharedPropsInternal.Caption = "chkOCRPDF"
        ControlContainerTool23.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ControlContainerTool24.SharedPropsInternal.Caption = "ControlContainerTool7"
        Me.utmRecord.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool156, ButtonTool157, ButtonTool167, ButtonTool172, ButtonTool188, ButtonTool214, ButtonTool216, PopupMenuTool15, ButtonTool355, ButtonTool356, ButtonTool367, ButtonTool400, PopupMenuTool16, ButtonTool63, PopupMenuTool13, ButtonTool67, ButtonTool68, ButtonTool69, ButtonTool70, LabelTool17, ControlContainerTool6, ButtonTool137, ButtonTool138, ButtonTool352, StateButtonTool1, ControlContainerTool12, ControlContainerTool13, ControlContainerTool14, LabelTool22, LabelTool23, ButtonTool71, ControlContainerTool17, ControlContainerTool18, ControlContainerTool19, ControlContainerTool20, LabelTool26, LabelTool27, LabelTool28, LabelTool29, LabelTool30, ControlContainerTool21, LabelTool31, ButtonTool72, ControlContainerTool22, LabelTool32, ControlContainerTool23, ControlContainerTool24})
        '
        '_ucAppealRecord_Toolbars_Dock_Area_Left
        '
        Me._ucAppealRecord_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucAppealRecord_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucAppealRecord_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucAppealRecord_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucAppealRecord_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 77)
        Me._ucAppealRecord_Toolbars_Dock_Area_Left.Name = "_ucAppealRecord_Toolbars_Dock_Area_Left"
        Me._ucAppealRecord_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 537)
        Me._ucAppealRecord_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmRecord
        '
        '_ucAppealRecord_Toolbars_Dock_Area_Right
        '
        Me._ucAppealRecord_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucAppealRecord_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucAppealRecord_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucAppealRecord_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucAppealRecord_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1042, 77)
        Me._ucAppealRecord_Toolbars_Dock_Area_Right.Name = "_ucAppealRecord_Toolbars_Dock_Area_Right"
        Me._ucAppealRecord_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 537)
        Me._ucAppealRecord_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmRecord
        '
        '_ucAppealRecord_Toolbars_Dock_Area_Top
        '
        Me._ucAppealRecord_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucAppealRecord_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucAppealRecord_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucAppealRecord_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucAppealRecord_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucAppealRecord_Toolbars_Dock_Area_Top.Name = "_ucAppealRecord_Toolbars_Dock_Area_Top"
        Me._ucAppealRecord_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1042, 77)
        Me._ucAppealRecord_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmRecord
        '
        '_ucAppealRecord_Toolbars_Dock_Area_Bottom
        '
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 614)
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom.Name = "_ucAppealRecord_Toolbars_Dock_Area_Bottom"
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1042, 0)
        Me._ucAppealRecord_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmRecord
        '
        'chkOCRPDF
        '
        Me.chkOCRPDF.AutoSize = True
        Me.chkOCRPDF.Location = New System.Drawing.Point(-10000, -10000)
        Me.chkOCRPDF.Name = "chkOCRPDF"
        Me.chkOCRPDF.Size = New System.Drawing.Size(15, 14)
        Me.chkOCRPDF.TabIndex = 33
        Me.chkOCRPDF.UseVisualStyleBackColor = True
        '
        'ucAppealRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._ucAppealRecord_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucAppealRecord_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucAppealRecord_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._ucAppealRecord_Toolbars_Dock_Area_Top)
        Me.Name = "ucAppealRecord"
        Me.Size = New System.Drawing.Size(1042, 614)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.spMainVertical.Panel1.ResumeLayout(False)
        Me.spMainVertical.Panel2.ResumeLayout(False)
        CType(Me.spMainVertical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spMainVertical.ResumeLayout(False)
        Me.pnlMainVertical_Left_Base.ResumeLayout(False)
        Me.pnlMainVertical_Left_Base.PerformLayout()
        CType(Me.fgEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlspVerticalMain_Right_Base.ResumeLayout(False)
        Me.spRightHorizontal.Panel1.ResumeLayout(False)
        Me.spRightHorizontal.Panel2.ResumeLayout(False)
        CType(Me.spRightHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spRightHorizontal.ResumeLayout(False)
        Me.pnlspRightHorizontal_Top_Base.ResumeLayout(False)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.ResumeLayout(False)
        Me.pnlspRightHorizontal_Top_Base_Fill_Panel.PerformLayout()
        CType(Me.utmEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlspHorizontalRight_Bottom_Base.ResumeLayout(False)
        Me.pnlEntryView.ResumeLayout(False)
        Me.pnlNoDisplay.ResumeLayout(False)
        Me.pnlNoDisplay.PerformLayout()
        CType(Me.utmRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
