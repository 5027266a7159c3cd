' Reports exceptions to the user and saves and restores WinForms layout. ShowError sends
' access-denied errors to a plain message box and everything else to the modal frmShowError
' dialog. PersistUICollection walks a control tree and records the bounds, splitter positions and
' window state of selected controls as UIPersistElement entries. Each entry is keyed by the form
' name plus the control's parent path. CreateFromControl fills the collection, and SetFromControl
' later applies back only the entries whose NeedToUpdate is True, clearing that flag as it goes.
' cDockablePaneSaveSettings is a separate serializable holder for a docking pane's bounds, dock
' state, device name and region.
Imports System.Text
Imports FENRIZALib.Conversion

Public Module FENRIZAControlGlobal

    ''' <summary>
    ''' Full overload: when the error is not access denied, it looks up an error code and passes the
    ''' report ID, that code and the optional cErrorInfo to the dialog.
    ''' </summary>
    Public Sub ShowError(ByVal e As Exception, ByVal psExtraText As String, ByVal psReportID As String, _
                         ByVal toAddresses As String, ByVal ccAddresses As String, Optional ByVal messageText As String = "", _
                         Optional ByVal pbUseOutlook As Boolean = False, Optional errorInfo As cErrorInfo = Nothing)

        Try

            ' Access-denied errors never reach the custom dialog or the error-code lookup; they
            ' only show the message text from GetAccessDeniedMessage.
            If (FENRIZALib.ErrorUtils.IsAccessDenied(e)) Then
                MessageBox.Show(FENRIZALib.ErrorUtils.GetAccessDeniedMessage(e), "Your Role Does not Allow you to do this", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim errorID As String = FENRIZALib.Shared.GetExceptionErrorCode(e)

                Using frm As New frmShowError(e, toAddresses, ccAddresses, psExtraText, messageText, pbUseOutlook)

                    ' All three properties are set before ShowDialog, because the modal call
                    ' blocks until the user closes the form, and Using then disposes it.
                    frm.ErrorInfo = errorInfo

                    frm.ReportID = psReportID
                    frm.ErrorID = errorID
                    ' Show our custom error handler
                    frm.ShowDialog()

                End Using
            End If

        Catch ex As Exception
            ' Any failure while building or showing the dialog falls back to a bare message box
            ' with the full text of the secondary exception.
            MessageBox.Show("Error Even ShowError did not like: " + vbCrLf + ex.ToString(), "Error (ShowError Failed)", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Short overload: it passes empty to and cc addresses and sets no report ID, error ID or
    ''' ErrorInfo. It also calls Dispose directly instead of using Using.
    ''' </summary>
    Public Sub ShowError(ByRef ex As Exception, Optional ByVal psExtraText As String = "")
        Try

            If (FENRIZALib.ErrorUtils.IsAccessDenied(ex)) Then
                MessageBox.Show(FENRIZALib.ErrorUtils.GetAccessDeniedMessage(ex), "Your Role Does not Allow you to do this", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim frm As frmShowError
                frm = New frmShowError(ex, String.Empty, String.Empty, psExtraText)

                ' Show our custom error handler
                frm.ShowDialog()
                frm.Dispose()

            End If
        Catch e As Exception
            MsgBox("Error Even ShowError did not like: " + vbCrLf + e.ToString(), MsgBoxStyle.Critical, "Error (ShowError Failed)")
        End Try
    End Sub
    ''' <summary>
    ''' Special overload of ShowError to handle Win32Exceptions generated when launching
    ''' something from a URL - most commonly, http://www.microsoft.com/usa
    ''' </summary>
    Public Sub ShowError(ByVal e As System.ComponentModel.Win32Exception, Optional ByVal psExtraText As String = "")
        ' Only the message is carried over, so the Win32 native error code and the original stack
        ' trace are not passed on. Because ex is typed As Exception, the call below resolves to
        ' the short overload.
        Dim ex As Exception = New Exception(e.Message)
        ShowError(ex, If(String.IsNullOrEmpty(psExtraText), "Win32Exception Thrown", psExtraText))
    End Sub

End Module

''' <summary>
''' A string-keyed HybridDictionary whose values are UIPersistElement objects. The keys take the
''' form "FormName|parent|...|control".
''' </summary>
<Serializable()>
Public Class PersistUICollection
    Inherits System.Collections.Specialized.HybridDictionary


    ''' <summary>
    ''' Capture runs post-order: non-SplitContainer children first, then SplitContainer children,
    ''' then the control itself. The result is the collection's total count, not the number of
    ''' entries added by this call.
    ''' </summary>
    Public Function CreateFromControl(ByVal pControl As Control, ByVal psOptions As String) As Integer
        ' A control tagged "DO NOT SAVE" is skipped along with its whole subtree, and the call
        ' returns 0 instead of the count.
        If (CStrFromObj(pControl.Tag) = "DO NOT SAVE") Then Return 0

        ' A FENRIZAUserControl with persistence off is skipped together with all its children.
        If (TypeOf pControl Is FENRIZAUserControl AndAlso _
            Not CType(pControl, FENRIZAUserControl).AllowPersistUI) Then
            Return Me.Count()
        End If

        ' Go through all the child controls first
        If (pControl.Controls IsNot Nothing) Then
            For Each ctl As Control In pControl.Controls
                If (TypeOf ctl Is SplitContainer) Then Continue For
                If (CStrFromObj(ctl.Tag) = "DO NOT SAVE") Then Continue For
                CreateFromControl(ctl, psOptions)
            Next

            ' Recurse before we get here to do all the non-splitter controls
            For Each ctl2 As Control In pControl.Controls
                If (TypeOf ctl2 Is SplitContainer) Then
                    CreateFromControl(ctl2, psOptions)
                End If
            Next
        End If


        ' see what kind of control this is
        Dim parentForm As Form = pControl.FindForm()

        If (parentForm IsNot Nothing AndAlso pControl.Name IsNot Nothing) Then

            ' get the form name...
            Dim sFormName As String = String.Empty
            ' FENRIZAForm instances use FENRIZAName as the key prefix, so capture and restore
            ' agree only if both run on the same kind of form.
            If (TypeOf parentForm Is FENRIZAForm) Then
                sFormName = CType(parentForm, FENRIZAForm).FENRIZAName

            Else
                sFormName = parentForm.Name
            End If
            ' Example: a form named "Main" containing panel1 > split1 > grid gives the key
            ' "Main|panel1|split1|grid". A form itself gives "Main|" because its path is empty.
            Dim name As String = sFormName + "|" + PersistUICollection.GetElementName(pControl)

            ' An existing key is never overwritten. A second capture of the same control keeps the
            ' first values.
            If (Not Me.Contains(name)) Then
                ' Build the UIPersistElement
                Dim bAddPos As Boolean = False

                If (TypeOf pControl Is SplitContainer) Then
                    bAddPos = True
                ElseIf (TypeOf pControl Is Splitter) Then
                    bAddPos = True
                ElseIf (TypeOf pControl Is Form AndAlso CType(pControl, Form).MdiParent Is Nothing) Then
                    bAddPos = True
                ElseIf (TypeOf pControl Is Infragistics.Win.UltraWinDock.WindowDockingArea) Then
                    bAddPos = True
                End If

                ' Besides splitters, split containers, non-MDI-child forms and docking areas, a
                ' control is recorded when its parent also holds a Splitter. This covers the
                ' Splitter and every control it resizes.
                If (bAddPos OrElse Me.HasSplitterSibling(pControl.Parent)) Then
                    ' need to add this in !
                    Dim et As New UIPersistElement(name, pControl.GetType())
                    If (TypeOf pControl Is Splitter) Then
                        et.SplitPosition = CType(pControl, Splitter).SplitPosition
                    End If

                    If (TypeOf pControl Is SplitContainer) Then
                        et.SplitPosition = CType(pControl, SplitContainer).SplitterDistance
                    End If

                    If (TypeOf pControl Is Form) Then
                        et.WindowState = CType(pControl, Form).WindowState
                    End If

                    ' Left and Top are relative to the parent's client area, or to the screen for
                    ' a top-level form.
                    et.Position = New Rectangle(pControl.Left, pControl.Top, pControl.Width, pControl.Height)

                    Me.Add(et.Name, et)
                End If
            End If
        End If


        Return Me.Count()
    End Function
    ''' <summary>
    ''' Returns True as soon as any direct child of the given control is a Splitter. It returns
    ''' False when the control is Nothing, which happens for a top-level form's Parent.
    ''' </summary>
    Private Function HasSplitterSibling(ByVal pcontrol As Control) As Boolean
        If (pcontrol Is Nothing) Then Return False
        Dim bRet As Boolean = False
        For Each ctl As Control In pcontrol.Controls
            If (TypeOf ctl Is Splitter) Then
                bRet = True
                Exit For
            End If
        Next
        Return bRet
    End Function
    ''' <summary>
    ''' Builds the path by walking up through Parent and prepending each Name, stopping before the
    ''' first Form. For example, grid inside split1 inside panel1 becomes "panel1|split1|grid".
    ''' </summary>
    Public Shared Function GetElementName(ByVal pControl As Control) As String
        Dim sb As New StringBuilder

        Dim ctrl As Control = pControl
        While (ctrl IsNot Nothing AndAlso Not TypeOf ctrl Is Form)
            If (ctrl IsNot Nothing) Then
                If (sb.Length > 0) Then
                    sb.Insert(0, "|")
                End If
                sb.Insert(0, ctrl.Name)
            End If

            ctrl = ctrl.Parent
        End While

        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Same walk as GetElementName, except that a name which StripNumbersFromText reduces to empty
    ''' is replaced by the control's type name. The shown collection methods key only by
    ''' GetElementName.
    ''' </summary>
    Public Shared Function GetElementNameRefined(ByVal pControl As Control) As String
        Dim sb As New StringBuilder

        Dim ctrl As Control = pControl
        Dim psName As String = String.Empty
        While (ctrl IsNot Nothing AndAlso Not TypeOf ctrl Is Form)
            If (ctrl IsNot Nothing) Then
                If (sb.Length > 0) Then
                    sb.Insert(0, "|")
                End If
                If (SharedRemoting.PersistText.StripNumbersFromText(ctrl.Name) = "") Then
                    psName = ctrl.GetType.Name
                Else
                    psName = ctrl.Name
                End If
                sb.Insert(0, psName)
            End If

            ctrl = ctrl.Parent
        End While

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Restore runs pre-order: the control's own entry is applied first, then SplitContainer
    ''' children, then all other children. Unlike capture, FENRIZAUserControl.AllowPersistUI is not
    ''' checked here.
    ''' </summary>
    Public Function SetFromControl(ByVal pControl As Control, ByVal psOptions As String) As Integer
        ' A control tagged "DO NOT SAVE" and its whole subtree are left untouched.
        If (CStrFromObj(pControl.Tag) = "DO NOT SAVE") Then Return 0

        ' see what kind of control this is
        Dim parentForm As Form = pControl.FindForm()

        If (parentForm IsNot Nothing AndAlso pControl.Name IsNot Nothing) Then
            Try
                ' Layout is suspended while the control's bounds and its children are changed, so
                ' that the parent's layout does not run after each separate assignment.
                pControl.SuspendLayout()

                ' get the form name...
                Dim sFormName As String = String.Empty
                If (TypeOf parentForm Is FENRIZAForm) Then
                    sFormName = CType(parentForm, FENRIZAForm).FENRIZAName

                Else
                    sFormName = parentForm.Name
                End If
                Dim name As String = sFormName + "|" + PersistUICollection.GetElementName(pControl)

                If (Me.Contains(name)) Then
                    Dim pe As FENRIZA.DradaNo.UIPersistElement
                    pe = CType(Me(name), FENRIZA.DradaNo.UIPersistElement)
                    ' Only entries flagged NeedToUpdate are applied, and SplitterPanels are
                    ' skipped because their bounds follow their SplitContainer.
                    If (pe IsNot Nothing AndAlso pe.NeedToUpdate AndAlso Not TypeOf pControl Is SplitterPanel) Then

                        If (Not TypeOf pControl Is Infragistics.Win.UltraWinDock.WindowDockingArea) Then
                            pControl.Top = pe.Position.Top
                            pControl.Left = pe.Position.Left
                        Else
                            ' A hidden docking area is shown instead of moved, so its saved Top
                            ' and Left are not applied on that pass; its height and width still
                            ' are.
                            If (pControl.Visible) Then
                                pControl.Top = pe.Position.Top
                                pControl.Left = pe.Position.Left
                            Else
                                pControl.Show()
                            End If
                        End If
                        pControl.Height = pe.Position.Height
                        pControl.Width = pe.Position.Width

                        ' The window state is applied after the bounds. A saved Maximized or
                        ' Minimized state therefore wins over the rectangle just set.
                        If (TypeOf pControl Is Form) Then
                            CType(pControl, Form).WindowState = pe.WindowState
                        End If
                        If (TypeOf pControl Is SplitContainer) Then
                            CType(pControl, SplitContainer).SplitterDistance = pe.SplitPosition
                        End If
                        If (TypeOf pControl Is Splitter) Then
                            ' The SplitPosition is assigned only when it differs from the saved
                            ' value, so an unchanged splitter is not written to.
                            If (CType(pControl, Splitter).SplitPosition <> pe.SplitPosition) Then
                                CType(pControl, Splitter).SplitPosition = pe.SplitPosition
                            End If
                        End If

                        ' Clearing the flag makes each entry apply once. A later SetFromControl
                        ' skips it until NeedToUpdate is set again.
                        pe.NeedToUpdate = False
                    End If

                End If

                ' Do the splitters first
                If (pControl.Controls IsNot Nothing) Then
                    ' SplitterDistance is restored before the other children, so controls inside
                    ' the panels are sized against the panels' restored sizes.
                    For Each ctl As Control In pControl.Controls
                        If (TypeOf ctl Is SplitContainer) Then
                            SetFromControl(ctl, psOptions)
                        End If
                    Next

                    ' then do the rest...
                    For Each ctl As Control In pControl.Controls
                        If (Not TypeOf ctl Is SplitContainer) Then
                            SetFromControl(ctl, psOptions)
                        End If
                    Next
                End If
            Catch ex As Exception
            Finally
                ' This runs even when a child throws. The empty Catch means an exception silently
                ' ends the walk below this control, and the count is still returned.
                pControl.ResumeLayout()
            End Try
        End If

        Return Me.Count()
    End Function

End Class

''' <summary>
''' Holds one control's saved layout under its collection key. Only the Name, Position, ControlType
''' and WindowState parts are set by capture; SplitPosition is set only for splitters.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlInclude(GetType(System.Drawing.Rectangle))>
Public Class UIPersistElement

    Protected _Position As Rectangle = New Rectangle()
    Protected _Name As String
    Protected _SplitPosition As Integer = 0
    Protected _ControlType As Type
    Protected _WindowState As FormWindowState = FormWindowState.Normal
    Protected _NeedToUpdate As Boolean = False

    Public Sub New(ByVal psName As String, ByVal ptType As Type)
        Me.Name = psName
        Me.ControlType = ptType
    End Sub
    ''' <summary>
    ''' The parameterless constructor lets XmlSerializer create instances; it leaves Name and
    ''' ControlType as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Set only from outside this class, and read and cleared by
    ''' PersistUICollection.SetFromControl. CreateFromControl leaves it False.
    ''' </summary>
    Public Property NeedToUpdate() As Boolean
        Get
            Return _NeedToUpdate
        End Get
        Set(ByVal Value As Boolean)
            _NeedToUpdate = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer cannot write System.Type, so after an XML round-trip ControlType is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ControlType() As System.Type
        Get
            Return Me._ControlType
        End Get
        Set(ByVal Value As System.Type)
            Me._ControlType = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer omits a value equal to its DefaultValue, so a Normal window state or a split
    ''' position of 0 is not written out.
    ''' </summary>
    <System.ComponentModel.DefaultValue(FormWindowState.Normal)> _
    <System.ComponentModel.Description("Window state, ala max, normal, minimized, for forms")> _
    Public Property WindowState() As FormWindowState
        Get
            Return _WindowState
        End Get
        Set(ByVal Value As FormWindowState)
            _WindowState = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)> _
    <System.ComponentModel.Description("Splitter position (If applicable)")> _
    Public Property SplitPosition() As Integer
        Get
            Return _SplitPosition
        End Get
        Set(ByVal Value As Integer)
            _SplitPosition = Value
        End Set
    End Property

    Public Property Position() As Rectangle
        Get
            Return _Position
        End Get
        Set(ByVal Value As Rectangle)
            _Position = Value
        End Set
    End Property

    ''' <summary>
    ''' Value equality based on TheyEquals, so both operands must be non-Nothing.
    ''' </summary>
    Public Shared Operator =(ByVal pSource As UIPersistElement, ByVal pDest As UIPersistElement) As Boolean
        Return UIPersistElement.TheyEquals(pSource, pDest)
    End Operator

    Public Shared Operator <>(ByVal pSource As UIPersistElement, ByVal pDest As UIPersistElement) As Boolean
        Return Not UIPersistElement.TheyEquals(pSource, pDest)
    End Operator
    ''' <summary>
    ''' Compares the name, the rectangle by value, the type by reference, the window state and the
    ''' split position; NeedToUpdate is ignored. An element loaded from XML has a Nothing
    ''' ControlType, so it never equals a freshly captured one.
    ''' </summary>
    Public Shared Function TheyEquals(ByVal pSource As UIPersistElement, ByVal pDest As UIPersistElement) As Boolean
        If (pSource.Name <> pDest.Name) Then Return False
        If (pSource.Position <> pDest.Position) Then Return False
        If (pSource.ControlType IsNot pDest.ControlType) Then Return False
        If (pSource.WindowState <> pDest.WindowState) Then Return False
        If (pSource.SplitPosition <> pDest.SplitPosition) Then Return False
        Return True
    End Function
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
''' <summary>
''' A plain settings holder with public fields as well as properties. Its bounds default to 0, the
''' device name to empty and the region to Nothing.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlInclude(GetType(System.Drawing.Region))>
Public Class cDockablePaneSaveSettings
    Public _docked As Boolean
    Public _top As Integer = 0
    Public _left As Integer = 0
    Public _width As Integer = 0
    Public _height As Integer = 0
    Public _deviceName As String = String.Empty
    Public _region As Region = Nothing

    Public Property Docked() As Boolean
        Get
            Return _docked
        End Get
        Set(ByVal value As Boolean)
            _docked = value
        End Set
    End Property
    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal value As Integer)
            _top = value
        End Set
    End Property
    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal value As Integer)
            _left = value
        End Set
    End Property
    Public Property Width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal value As Integer)
            _width = value
        End Set
    End Property
    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal value As Integer)
            _height = value
        End Set
    End Property
    Public Property DeviceName() As String
        Get
            Return _deviceName
        End Get
        Set(ByVal value As String)
            _deviceName = value
        End Set
    End Property
    Public Property DockRegion() As System.Drawing.Region
        Get
            Return _region
        End Get
        Set(ByVal value As System.Drawing.Region)
            _region = value
        End Set
    End Property


End Class
