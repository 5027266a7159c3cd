' Citation editing control that keeps the citation being edited, exposes it and related case data
' to its host through properties and events, and colours field labels by whether the citation's
' template marks them as required. Assigning Citation is the central step: it saves a dirty,
' previously stored citation, then refills the fields and recomputes required markings while
' _loading is raised. FocusField and SetRequiredFields both find controls through their Tag, which
' holds a field name either bare or as "table.field".
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.CourtControls



Partial Public Class ucCitationGrid
    Inherits UserControl
    Implements ICitationControl



    ''' <summary>
    ''' WithEvents lets this class handle events raised by whichever citation object is currently
    ''' assigned.
    ''' </summary>
    Private WithEvents _citation As cCitation
    Public Property In_Case As Boolean = False


    ''' <summary>
    ''' Shared events belong to the class rather than an instance, so one subscription hears them
    ''' from every ucCitationGrid.
    ''' </summary>
    Public Shared Event NextStep As NextStepEventHandler
    Public Shared Event PreviousStep As PreviousStepEventHandler
    Private Event HilightSection As ICitationControl.HighlightFieldEventHandler Implements ICitationControl.HighlightField
    Public Shared Event GetTemplateID As GetTemplateIDEventHandler
    Public Shared Event SetPreviousCitation As SetPreviousCitationEventHandler
    Public Event CitationChanged As ICitationControl.CitationChangedEventHandler Implements ICitationControl.CitationChanged
    Private Event CopyFromPreviousCitation As ICitationControl.CopyFromPreviousEventHandler Implements ICitationControl.CopyFromPrevious
    Public Shared Event GetStatuteID As GetStatuteIDEventHandler
    Public Shared Event FocusNextStep As FocusNextStepEventHandler

    Public Event CitationAdded As ICitationControl.CitationAddedEventHandler Implements ICitationControl.CitationAdded


    Private _loaded As Boolean

    ''' <summary>
    ''' Going through the Citation property, rather than the field, makes construction fill and mark
    ''' the fields. The copy and clear labels start hidden until the host turns copy on through
    ''' CopyAvailable.
    ''' </summary>
    Public Sub New(ByRef pcitation As cCitation)
        InitializeComponent()
        Citation = pcitation
        txtCitationNumber.Focus()
        lblCopy.Visible = False
        lblClearCitation.Visible = False
    End Sub

    Private Sub Loaded(sender As Object, e As EventArgs) Handles Me.Load
        _loaded = True
    End Sub

    Public Property CaseCharge As cCaseCharge Implements ICitationControl.CaseCharge
        Set(value As cCaseCharge)
            _charge = value

        End Set
        Get
            Return _charge
        End Get

    End Property
    ''' <summary>
    ''' The getter returns the stored value rather than reading the text box.
    ''' </summary>
    Public Property DLNumber As String
        Set(value As String)
            _DLNumber = value
            txtDLNumber.Text = _DLNumber
        End Set
        Get
            Return _DLNumber
        End Get
    End Property

    Public Property Citation As cCitation Implements ICitationControl.citation
        Set(value As cCitation)


            ' A citation that already has an ID (greater than zero) and unsaved changes is saved
            ' before being replaced, so switching citations keeps its edits. A new citation with
            ' ID 0 is not saved here.
            If (Citation IsNot Nothing) AndAlso (Citation.CitationID > 0) AndAlso (Citation.IsDirty) Then
                SaveCitation()
            End If

            ' _loading stays True while fields are filled and required markings set. The Finally
            ' clears it even if one of these steps throws.
            Try
                _loading = True
                _citation = value
                InitializeTranslatedTextBoxes()
                FillCitationFields(Nothing)


                SetRequiredFields()
                _loading = False
                ' Runs after _loading is cleared.
                SetEventRequired()
            Finally
                _loading = False
            End Try

        End Set
        Get
            Return _citation
        End Get
    End Property
    Public Property ParentCase As cCase Implements ICitationControl.ParentCase
        Set(value As cCase)
            _ParentCase = value
        End Set
        Get
            Return _ParentCase
        End Get
    End Property

    ''' <summary>
    ''' Backed directly by lblCopy's visibility, with no separate field.
    ''' </summary>
    Public Property CopyAvailable() As Boolean Implements ICitationControl.CopyAvailable
        Get
            Return lblCopy.Visible
        End Get
        Set(value As Boolean)
            lblCopy.Visible = value
        End Set
    End Property

    Private Sub SetupDisplay()
        _loading = True

        'change the prefix labels to translated strings

        InitializeTranslatedTextBoxes()

        'turn required fields to red
        SetRequiredFields()


        'Set the Citaiton fields
        FillCitationFields(Nothing)


        ' Caps the violation date picker at the database's current date and time, so a future date
        ' cannot be picked.
        dtpViolationDate.MaxDate = CourtGlobals.Globals.Database.GetCurrentDateTime
        _loading = False

    End Sub
    ''' <summary>
    ''' Only the direct children of pnlCitation are searched, and the first match gets focus. A tag
    ''' containing a dot is compared by the part after the first dot, and any other tag is compared
    ''' whole, ignoring case. For example, tag "tblCitation.ActualSpeed" matches "actualspeed". With
    ''' no match, nothing happens.
    ''' </summary>
    Sub FocusField(ByVal fieldname As String) Implements ICitationControl.FocusField


        'search for the control
        For Each ctl As Control In pnlCitation.Controls
            If ctl.Tag IsNot Nothing AndAlso ctl.Tag.ToString.Contains(".") Then
                If String.Compare(ctl.Tag.ToString.Substring(ctl.Tag.ToString.IndexOf(".") + 1), fieldname, True) = 0 Then

                    ctl.Focus()
                    Return

                End If

            ElseIf ctl.Tag IsNot Nothing AndAlso String.Compare(ctl.Tag.ToString, fieldname, True) = 0 Then

                ctl.Focus()
                Return
            End If
        Next
    End Sub
    ''' <summary>
    ''' Nothing is done unless a citation with a template ID above zero is assigned.
    ''' </summary>
    Sub SetRequiredFields()

        If Citation IsNot Nothing AndAlso Citation.TemplateID > 0 Then
            If Citation.StatuteID > 0 Then
                Dim statute As cStatute = CourtGlobals.Globals.Statutes.GetByStatuteID(Citation.StatuteID)
                If statute IsNot Nothing Then
                    ' Actual and posted speed become required only when the statute's violation
                    ' code is 574 or 575. Any other code sets them to not required.
                    Dim vIsRequired As Boolean = If(String.Compare(statute.ViolationCode, "574", True) = 0 OrElse _
                                                         String.Compare(statute.ViolationCode, "575", True) = 0, True, False)
                    ' Each field is looked up before being set, so a template without that field
                    ' is skipped.
                    If CourtGlobals.Globals.Templates(Citation.TemplateID).TemplateObjects.GetByTableNameFieldName("tblCitation", "ActualSpeed") IsNot Nothing Then

                        CourtGlobals.Globals.Templates(Citation.TemplateID).TemplateObjects.GetByTableNameFieldName("tblCitation", "ActualSpeed").IsRequired = vIsRequired
                    End If
                    If CourtGlobals.Globals.Templates(Citation.TemplateID).TemplateObjects.GetByTableNameFieldName("tblCitation", "PostedSpeed") IsNot Nothing Then
                        CourtGlobals.Globals.Templates(Citation.TemplateID).TemplateObjects.GetByTableNameFieldName("tblCitation", "PostedSpeed").IsRequired = vIsRequired
                    End If
                End If
            End If
            With CourtGlobals.Globals.Templates(Citation.TemplateID).TemplateObjects
                Dim ltemplateobject As cTemplateObject = Nothing
                For Each ctl As Control In Me.pnlCitation.Controls
                    Select Case True
                        ' Only labels and check boxes are coloured, and only if their names are
                        ' longer than three characters. Their tag is the lookup key. A control
                        ' whose tag matches no template object keeps its current colour.
                        Case TypeOf ctl Is System.Windows.Forms.Label, TypeOf ctl Is CheckBox
                            If ctl.Name.Length > 3 Then
                                ltemplateobject = .GetByTableNameFieldName(FENRIZALib.Conversion.StringFromObject(ctl.Tag))
                                If ltemplateobject IsNot Nothing Then
                                    If ltemplateobject.IsRequired Then
                                        ctl.ForeColor = Color.Red
                                    Else
                                        ctl.ForeColor = Color.Black
                                    End If
                                End If
                            End If

                    End Select
                    ltemplateobject = Nothing
                Next
            End With
        End If

    End Sub
End Class
