' A base combo box that owner-draws its rows with alternating white and grid-colored backgrounds,
' bold divider rows and optional check boxes, and that fills itself from filtered class
' collections. WndProc works out which row is under the cursor, stretches the check array and
' toggles check marks, then writes the checked items back into Text through GetCommaText.
' OnDrawItem and the timer tick pass graphics, bounds and index through two sets of fields, so the
' row drawn selected can later be repainted as unselected. Display class lookup and value member
' lookup both depend on the control sitting inside a FENRIZABaseSingleUC.
Imports FENRIZA.SharedRemoting
Imports PTGCSLib.Shared


Partial Public MustInherit Class FENRIZAComboBox
    Inherits System.Windows.Forms.ComboBox
    Implements IPTGDisplayFieldSupport

    ''' <summary>
    ''' These two flags gate OnSelectedValueChanged. The base event runs only after population has
    ''' occurred and while no population is in progress.
    ''' </summary>
    Protected _PopulationOccurred As Boolean = False
    Protected _IsPopulating As Boolean = False

    ''' <summary>
    ''' Exposed read-only through FENRIZAFilter. GetFENRIZADataSource reads its Field and DoCompare
    ''' to decide which items are included.
    ''' </summary>
    Protected _ListFilter As New FENRIZA.SharedRemoting.FENRIZAFilterValue

    ''' <summary>
    ''' An empty string turns divider handling off, because each divider test also checks Length
    ''' &gt; 0.
    ''' </summary>
    Private mDividerFormat As String = ""
    Private mGroupColor As Color = System.Drawing.SystemColors.WindowText
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    End Function
    ''' <summary>
    ''' Holds one check flag per item, aligned by index with Items. It is Nothing until
    ''' StretchCheckList sizes it, so it must be stretched before ItemsChecks is read or written.
    ''' </summary>
    Private mItemsChecks() As Boolean
    Private mCheckBoxes As Boolean
    ''' <summary>
    ''' Background for odd-indexed rows, while even rows are painted white. For example, index 3
    ''' gets this color and index 4 gets white.
    ''' </summary>
    Private mGridColor As Color = Color.FromArgb(240, 248, 255)
    ''' <summary>
    ''' Set by the timer tick and consumed by the next OnDrawItem pass, which then paints the stored
    ''' mBounds in its row color instead of the current item.
    ''' </summary>
    Private mRedrawingUnselected As Boolean
    'used to keep track of graphics to redraw
    Private mGraphics As Graphics
    ''' <summary>
    ''' Together with mGraphics and mIndex, these describe the row that was last drawn selected and
    ''' is due to be repainted as unselected. They are copied from the _t fields on each tick.
    ''' </summary>
    Private mBounds As Rectangle
    Private mIndex As Integer
    ''' <summary>
    ''' GetCommaText places separator 1 between checked items and separator 2 before the last item.
    ''' </summary>
    Private mItemSeparator1 As Char = ","c
    Private mItemSeparator2 As Char = ","c

    'Used for assigning base class object to the current item.  Particularly useful
    'when a "lookup" List is in a SingleUC that covers a different class.
    Public MustOverride Property FENRIZAValueMember As String Implements IPTGDisplayFieldSupport.FENRIZALookupValueField

    Public MustOverride Property FENRIZADisplayMember As String


    'Used for associating a lookup List in a SingleUC with a Base Class.
    Public MustOverride Property FENRIZADisplayClass As String Implements IPTGDisplayFieldSupport.FENRIZADisplayClass
    Public MustOverride Function Repopulate() As Integer

    ''' <summary>
    ''' Staging values captured when the selected row is drawn. The tick promotes them to mGraphics,
    ''' mBounds and mIndex only after repainting the previously stored row.
    ''' </summary>
    Private mGraphics_t As Graphics
    Private mBounds_t As Rectangle
    Private mIndex_t As Integer
    ''' <summary>
    ''' Disposed and recreated each time the selected row is drawn, so only the latest selection has
    ''' a pending tick.
    ''' </summary>
    Private WithEvents mTimer1 As System.Windows.Forms.Timer = Nothing
    Public Event ItemHover(ByVal eIndex As Integer)
    ''' <summary>
    ''' Row under the cursor, computed in WndProc from the cursor's Y position. The check-toggle
    ''' message reads it to leave divider rows alone.
    ''' </summary>
    Private mHoverIndex As Long

    'Used for associating a lookup List in a SingleUC with a Base Class.
    Protected _DisplayClassObject As IPTGBaseClassCollection = Nothing

    ''' <summary>
    ''' The last non-divider index, restored when a divider would otherwise become selected.
    ''' </summary>
    Private mLastSelectedIndex As Integer = -1

    <System.ComponentModel.Description("Event fired when a filter may need to be checked on display")> _
    Public Event CheckFilter(sender As Object, e As CheckFilterEventArgs)

    <System.ComponentModel.Description("Use this property to set divider flag.  Recommend you use three hyphens ---.")> _
     <System.ComponentModel.Category("FENRIZA Combo")> _
     <System.ComponentModel.DefaultValue("")> _
     Public Property DividerFormat() As String
        Get
            Return mDividerFormat
        End Get
        Set(ByVal value As String)
            mDividerFormat = value
        End Set
    End Property

    <System.ComponentModel.Description("Use this property to set the ForeColor of the grouping text.")> _
     <System.ComponentModel.Category("FENRIZA Combo")> _
            <System.ComponentModel.DefaultValue("System.Drawing.SystemColors.WindowText")> _
            Public Property GroupColor() As System.Drawing.Color
        Get
            Return mGroupColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mGroupColor = value
        End Set
    End Property

    <System.ComponentModel.Description("Use this property to set the BackColor of the grid.")> _
       <System.ComponentModel.Category("FENRIZA Combo")> _
       Public Property GridColor() As Color
        Get
            ' Returns the value by assigning to the property name instead of using Return.
            GridColor = mGridColor
        End Get
        Set(ByVal value As Color)
            mGridColor = value
        End Set
    End Property

    <System.ComponentModel.Description("Use this property to get/set corresponding checkboc values.")> _
        <System.ComponentModel.Category("FENRIZA Combo")> _
        Default Public Property ItemsChecks(ByVal xIndex As Integer) As Boolean
        Get
            ' Indexes mItemsChecks directly, so xIndex must lie within the array as sized by
            ' StretchCheckList.
            ItemsChecks = mItemsChecks(xIndex)
        End Get
        Set(ByVal value As Boolean)
            mItemsChecks(xIndex) = value
        End Set
    End Property

    <System.ComponentModel.Description("Use this property to enable Multiple-select checkboxes.")> _
        <System.ComponentModel.Category("FENRIZA Combo")> _
         <System.ComponentModel.DefaultValue(False)> _
        Public Property Multiselect() As Boolean
        Get
            Multiselect = mCheckBoxes
        End Get
        Set(ByVal value As Boolean)
            mCheckBoxes = value
        End Set
    End Property

    <System.ComponentModel.Description("Use this property to set item separator1 character (Used if count > 2).")> _
     <System.ComponentModel.Category("FENRIZA Combo")> _
     <System.ComponentModel.DefaultValue(","c)> _
     Public Property ItemSeparator1() As Char
        Get
            Return mItemSeparator1
        End Get
        Set(ByVal value As Char)
            mItemSeparator1 = value
        End Set
    End Property

    <System.ComponentModel.Description("Use this property to set item separator2 character (used if count is 2).")> _
        <System.ComponentModel.Category("FENRIZA Combo")> _
        <System.ComponentModel.DefaultValue(","c)> _
        Public Property ItemSeparator2() As Char
        Get
            Return mItemSeparator2
        End Get
        Set(ByVal value As Char)
            mItemSeparator2 = value
        End Set
    End Property

    <System.ComponentModel.Description("Filter Settings for the list, if applicable")> _
        <System.ComponentModel.Category("FENRIZA Combo")> _
        <System.ComponentModel.DesignerSerializationVisibility( _
System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FENRIZAFilter() As FENRIZA.SharedRemoting.FENRIZAFilterValue
        Get
            Return _ListFilter
        End Get
    End Property

    Public Shadows Property DropDownStyle() As System.Windows.Forms.ComboBoxStyle
        Get
            DropDownStyle = MyBase.DropDownStyle
        End Get
        Set(ByVal value As System.Windows.Forms.ComboBoxStyle)
            ' Owner drawing is kept only in DropDown style. Any other style forces DrawMode back
            ' to Normal, and any exception from that change is swallowed.
            MyBase.DropDownStyle = value
            Try
                If MyBase.DropDownStyle <> Windows.Forms.ComboBoxStyle.DropDown AndAlso Me.DrawMode <> Windows.Forms.DrawMode.Normal Then
                    Me.DrawMode = Windows.Forms.DrawMode.Normal
                End If
            Catch
            End Try
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        ' In DropDown style the base handler is skipped, so TextChanged is not raised for that
        ' style.
        If Me.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDown Then
            Exit Sub
        End If
        MyBase.OnTextChanged(e)
    End Sub

    'Prevents the control from selecting a divider line
    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As System.EventArgs)
        ' A divider is detected by the selected text starting with the format. Setting
        ' SelectedIndex back re-enters this method with the earlier row, which then passes through
        ' normally. For example, with divider "---Group" at index 2 and last index 1, selecting 2
        ' reverts to 1 and the event is raised for 1.
        If DividerFormat.Length > 0 AndAlso Me.Text.StartsWith(mDividerFormat) Then
            Me.SelectedIndex = mLastSelectedIndex
            Exit Sub
        End If
        mLastSelectedIndex = Me.SelectedIndex
        MyBase.OnSelectedIndexChanged(e)
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim yWidth As Integer
        Dim yPen As Pen
        Dim yStringPt As Single
        Dim yDivider As String
        Dim yFont As Font
        Dim yFontColor As Color
        Dim xBuffer As String = ""

        ' Index -1 has no item to draw, so drawing is left to the base class.
        If e.Index < 0 Then
            MyBase.OnDrawItem(e)
            Exit Sub
        End If

        'Defines the divider somehow:
        If Me.Items.Item(e.Index).ToString.Contains(mDividerFormat) And mDividerFormat.Length > 0 Then
            If e.Index = Me.SelectedIndex Then
                e.DrawBackground()
            End If

            'Sorting the divider (Both left and right indentations as we don't want the space inbetween it and the text boxes
            yDivider = Me.Items.Item(e.Index).ToString

            'Purely for visual positioning, no functional logic required here
            yDivider = " " & yDivider.Replace(mDividerFormat, "") & " "

            yFont = New Font(Me.Font, FontStyle.Bold)
            ' Gainsboro keeps the group text readable on the highlight color.
            If e.BackColor = SystemColors.Highlight Then
                yFontColor = Color.Gainsboro
            Else
                yFontColor = Me.GroupColor
            End If
            yPen = New Pen(yFontColor)
            'Working out lengths of each line to be drawn:
            yStringPt = e.Graphics.MeasureString(yDivider, yFont).Width
            ' Half of the width left over after the text. For example, a 200-pixel row with
            ' 60-pixel text gives 70, so the left line runs from X to 70 at mid-height and the
            ' text starts at 70.
            yWidth = CInt(e.Bounds.Width - yStringPt) \ 2

            ' line before the text
            e.Graphics.DrawRectangle(yPen, New Rectangle(e.Bounds.X, e.Bounds.Y + (e.Bounds.Height \ 2), yWidth, 1))

            ' line after the text
            e.Graphics.DrawRectangle(yPen, New Rectangle(e.Bounds.Width - yWidth, e.Bounds.Y + (e.Bounds.Height \ 2), e.Bounds.Width, 1))

            ' text for the group
            Using yBrush As New SolidBrush(yFontColor)
                e.Graphics.DrawString(yDivider, yFont, yBrush, yWidth, e.Bounds.Top)
            End Using
            yPen.Dispose()
            yFont.Dispose()
        Else
            'normally we draw the background of the selected item.
            'but if mRedrawingUnselected is true, then we draw the unselect item.
            'this method is used for the timer callback.
            If mRedrawingUnselected Then
                If mIndex Mod 2 = 0 Then
                    e.Graphics.FillRectangle(Brushes.White, mBounds)
                Else
                    Using yBrush As New SolidBrush(Me.mGridColor)
                        e.Graphics.FillRectangle(yBrush, mBounds)
                    End Using
                End If
            Else
                ' The selected row gets the system highlight background, and other rows alternate
                ' by index parity.
                If e.Index = Me.SelectedIndex Then
                    e.DrawBackground()
                Else
                    If e.Index Mod 2 = 0 Then
                        e.Graphics.FillRectangle(Brushes.White, e.Bounds)
                    Else
                        Using yBrush As New SolidBrush(Me.mGridColor)
                            e.Graphics.FillRectangle(yBrush, e.Bounds)
                        End Using
                    End If
                End If
            End If

            'Code for Checkboxes:
            If Me.mCheckBoxes Then
                Dim yState As VisualStyles.CheckBoxState
                ' A highlighted background selects the hot check box states. The box is placed 15
                ' pixels in from the right edge and 1 pixel below the row top.
                If e.BackColor = SystemColors.Highlight Then
                    If Me.ItemsChecks(e.Index) Then
                        yState = VisualStyles.CheckBoxState.CheckedHot
                    Else
                        yState = VisualStyles.CheckBoxState.UncheckedHot
                    End If
                Else
                    If Me.ItemsChecks(e.Index) Then
                        yState = VisualStyles.CheckBoxState.CheckedNormal
                    Else
                        yState = VisualStyles.CheckBoxState.UncheckedNormal
                    End If
                End If
                yWidth = Me.FontHeight
                yPen = New Pen(Color.Black, 1)
                yPen.DashStyle = Drawing2D.DashStyle.Dot
                System.Windows.Forms.CheckBoxRenderer.DrawCheckBox(e.Graphics, New Point(e.Bounds.X + e.Bounds.Width - 15, e.Bounds.Y + 1), e.Bounds, "", Me.Font, False, yState)
                yPen.Dispose()

            End If

            ' With no DisplayMember the item's ToString is shown. Otherwise the named field is
            ' read by name through the FENRIZALib helpers, passing "???" to GetString.
            If Me.DisplayMember = "" Then
                xBuffer = Items.Item(e.Index).ToString
            Else
                xBuffer = FENRIZALib.StringUtils.GetString(FENRIZALib.Shared.FieldByName(Me.Items.Item(e.Index), Me.DisplayMember), "???")
            End If
            Using yBrush As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(xBuffer, Me.Font, yBrush, e.Bounds.Left, e.Bounds.Top)
            End Using
        End If

        'do we need to redraw the previously un-selected item
        'to make it appear not selected?
        If mRedrawingUnselected Then
            mRedrawingUnselected = False
        Else
            If Me.SelectedIndex = e.Index Then
                mGraphics_t = e.Graphics
                mBounds_t = e.Bounds
                mIndex_t = e.Index
                If mTimer1 IsNot Nothing Then mTimer1.Dispose()
                mTimer1 = New System.Windows.Forms.Timer
                mTimer1.Interval = 5
                mTimer1.Enabled = True
            End If
        End If
        ' For divider rows xBuffer is still empty at this point, so only normal rows put visible
        ' text here.
        Using yBrush As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(xBuffer, Me.Font, yBrush, e.Bounds.Left, e.Bounds.Top)
        End Using
    End Sub

    ''' <summary>
    ''' Messages are matched by number, and Select Case True takes only the first matching case.
    ''' Cases that end with Exit Select fall through to the base call at the end; cases that use
    ''' Exit Sub skip it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim desiredPosition As Integer
        Select Case True
            ' Message 70 matches first and has no body, so it goes straight to the base handler
            ' below.
            Case m.Msg = 70

            ' While the list is closed the message is passed on unchanged. While it is open, the
            ' hover row is taken from the cursor Y minus the list's top offset. For example, with
            ' a height of 21, an ItemHeight of 15 and a cursor Y of 52, the calculation is
            ' 52-22=30 and Floor(30/15)=2.
            Case m.Msg = 308 Or m.Msg = 32
                If Me.DroppedDown = False Then
                    MyBase.WndProc(m)
                    Exit Sub
                End If
                desiredPosition = Me.PointToClient(Cursor.Position).Y

                'calculate the corrected dropdown offset
                If Me.DropDownStyle = Windows.Forms.ComboBoxStyle.Simple Then
                    desiredPosition = desiredPosition - (Me.ItemHeight + 10)
                Else
                    desiredPosition = desiredPosition - (Me.Size.Height + 1)
                End If
                'and get the selected index
                mHoverIndex = CLng(Math.Floor(desiredPosition / Me.ItemHeight))

                'exit early if not far enough down
                If mHoverIndex < 0 Then
                    Exit Select
                End If

                mHoverIndex = CInt(mHoverIndex)

                'raise the hover event if valid index and dropped down
                If mHoverIndex > -1 And mHoverIndex < Me.Items.Count And Me.DroppedDown = True Then
                    RaiseEvent ItemHover(CInt(mHoverIndex))
                ElseIf mHoverIndex = 0 And Me.DroppedDown = False Then
                    Me.ForeColor = Color.Black
                End If
            ' Resizes the check array to match the current item count.
            Case m.Msg = 323 And m.WParam = New IntPtr(0)
                StretchCheckList() 'this method ensures that the check list is large enough!
            Case m.Msg = 522
                Dim desiredMovement As Integer
                ' Any wheel delta is reduced to +1 or -1 and passed to OnMouseWheel. Returning
                ' without the base call keeps the native handling from running.
                If CInt((CInt(m.WParam) > 0)) <> 0 Then desiredMovement = 1 Else desiredMovement = -1
                OnMouseWheel(New MouseEventArgs(MouseButtons.None, 0, 0, 0, desiredMovement))
                Exit Sub
            ' Without check boxes, or when the hover row is a divider, the message goes to the
            ' base unchanged. Otherwise a fixed series of messages is sent to the control, the
            ' selected row's check flag is flipped, and Text is rebuilt from the checked rows.
            Case m.Msg = 273 And m.WParam = New IntPtr(66536)
                If Me.mCheckBoxes = False Then
                    MyBase.WndProc(m)
                    Exit Sub
                End If
                If mDividerFormat.Length > 0 AndAlso Me.Items.Count > 0 AndAlso mHoverIndex >= 0 AndAlso mHoverIndex < Me.Items.Count AndAlso Convert.ToString(Me.Items(CInt(mHoverIndex))).Contains(mDividerFormat) Then
                    MyBase.WndProc(m)
                    Exit Sub
                End If
                SendMessage(Me.Handle, 8465, 591814, New IntPtr(1705748))
                SendMessage(Me.Handle, 8465, 67526, New IntPtr(1705748))
                SendMessage(Me.Handle, 327, 0, New IntPtr(0))
                SendMessage(Me.Handle, 514, 0, New IntPtr(721012))
                If Me.SelectedIndex > -1 Then
                    Me.ItemsChecks(Me.SelectedIndex) = Not Me.ItemsChecks(Me.SelectedIndex)
                End If
                Dim tmpY As Integer
                ' The cursor is moved one font height toward a neighbouring row and then back,
                ' with DoEvents in between to let the list process the move. The move goes down
                ' for index 0 and up for any other index.
                If Me.SelectedIndex = 0 Then
                    tmpY = Me.Font.Height
                Else
                    tmpY = Me.Font.Height * -1
                End If
                System.Windows.Forms.Cursor.Position = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y - (tmpY * -1))
                Application.DoEvents()
                System.Windows.Forms.Cursor.Position = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y - tmpY)
                Me.Text = GetCommaText()
                Exit Sub
        End Select

        MyBase.WndProc(m)
    End Sub

    'Stops the SQL getting called when the formatting is changed (only at initial declaration)
    Protected Overrides Sub OnSelectedValueChanged(e As EventArgs)
        ' Blocks the base event, and so any SelectedValueChanged handlers, until population has
        ' occurred and while population is running.
        If _PopulationOccurred = False OrElse _IsPopulating = True Then Exit Sub
        MyBase.OnSelectedValueChanged(e)
    End Sub

    Public Shadows Property SelectedValue() As Object
        Get
            Return MyBase.SelectedValue
        End Get
        Set(value As Object)
            ' Refresh repaints the control so the owner-drawn rows reflect the new value.
            MyBase.SelectedValue = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Each item gets CheckFilterEventArgs built from its value and display fields. A non-blank
    ''' filter Field that exists on the item sets Include from DoCompare, and a Nothing Field sets
    ''' it to True. Otherwise Include keeps whatever the args start with. CheckFilter handlers may
    ''' then change Include, and the included items become the new DataSource.
    ''' </summary>
    Public Overridable Sub GetFENRIZADataSource(pClassObject As FENRIZA.SharedRemoting.IPTGBaseClassCollection, Optional pCourtCode As String = "")
        Dim _mDataSource As New ArrayList
        For Each xItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem In pClassObject
            Dim xArgs As New CheckFilterEventArgs(xItem.FieldByName(FENRIZAValueMember), CStr(xItem.FieldByName(FENRIZADisplayMember)))
            If Me.FENRIZAFilter.Field IsNot Nothing AndAlso Me.FENRIZAFilter.Field <> "" Then
                If xItem.FieldExists(Me.FENRIZAFilter.Field) Then
                    xArgs.Include = FENRIZAFilter.DoCompare(xItem.FieldByName(_ListFilter.Field), Nothing)
                End If
            ElseIf Me.FENRIZAFilter.Field Is Nothing Then
                xArgs.Include = True
            End If
            RaiseEvent CheckFilter(Me, xArgs)
            If xArgs.Include Then
                _mDataSource.Add(xItem)
            End If
        Next
        Me.DataSource = _mDataSource
    End Sub

    ''' <summary>
    ''' Lets callers raise CheckFilter with their own arguments, outside GetFENRIZADataSource.
    ''' </summary>
    Public Sub RaiseTheCheckFilterEvent(e As CheckFilterEventArgs)
        RaiseEvent CheckFilter(Me, e)
    End Sub

    Public Function GetFENRIZAValueMemberName() As String
        ' Asks the enclosing single UC for this control's class info. It returns "" when there is
        ' no such UC or it has no info for this control.
        Dim xFENRIZAClassInfo As FENRIZAClassAssigner.FENRIZAClassInfo
        Dim xSingleUC As FENRIZABaseSingleUC = ParentUCSingleItem()
        If xSingleUC IsNot Nothing Then
            xFENRIZAClassInfo = xSingleUC.GetClassInfoForControl(Me)
            If xFENRIZAClassInfo IsNot Nothing Then
                Return xFENRIZAClassInfo.FieldName
            End If
        End If
        Return ""
    End Function

    'When a ComboBox's FENRIZADisplayClass is not blank, this code is called.
    '
    'Returns a reference to the Class Object being looked up,
    'regardless of whether it's global or not.
    '
    'Begins by cascading through the objects in "FENRIZADisplayClass", finding the object that makes
    'up the most recent item in the sequence.  This can be one or more sub-items deep.
    '
    Public Function GetFENRIZADisplayClassObject() As IPTGBaseClassCollection
        'if the value is not filled then exit (this should not happen in production)
        If Me.FENRIZADisplayClass = "" Then
            Return Nothing 'ignore this condition
        End If

        'Following code handles instances of class objects in the global
        '/////////////////////////////////////////////////////////////////
        'is it a global object?
        If Me.FENRIZADisplayClass.ToLower.StartsWith("g.") Then
            Dim xSingleUC As FENRIZABaseSingleUC = ParentUCSingleItem()
            If xSingleUC Is Nothing Then Return Nothing

            Dim xObject As Object = xSingleUC.ClassObject.GetGlobalClass

            If xObject IsNot Nothing Then
                'this should be the holder for the whole project
                'and now we get our item we are interested in
                _DisplayClassObject = FENRIZALib.Shared.FieldByName(xObject, Strings.Right(Me.FENRIZADisplayClass, (Me.FENRIZADisplayClass.Length - 2)))
                Return _DisplayClassObject
            End If
            'Following code handles instances of class objects NOT in global.
            '(this would be a sub-class object.)
            '/////////////////////////////////////////////////////////////////
        Else
            'find the instance of user-control that "owns"
            'the same item as the "FENRIZADisplayClass" implies.
            Dim xSingleUC As FENRIZABaseSingleUC = ParentUCSingleItem()
            If xSingleUC Is Nothing Then Return Nothing

            ' A non-global path is dot-separated, and its first segment is read as a field of the
            ' enclosing single UC. For example, "Case.Parties" reads Case from the UC and then
            ' Parties from Case.
            Dim xItemList As String() = Me.FENRIZADisplayClass.Split("."c)

            'Get reference to the object named by the first item of "FENRIZADisplayClass".
            Dim xFoundClass As Object = FENRIZALib.Shared.FieldByName(xSingleUC, xItemList(0))
            If xFoundClass IsNot Nothing Then
                'if the object found is already a collection, return it.
                If GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(xFoundClass.GetType()) Then
                    ' A first segment that is already a collection is returned directly without
                    ' being stored in _DisplayClassObject.
                    Return CType(xFoundClass, FENRIZA.SharedRemoting.IPTGBaseClassCollection)
                Else
                    'otherwise follow the remaining items in the sequence until the collection is reached.
                    Dim xCount As Integer = 1
                    Dim xObject As Object = xFoundClass
                    Do While (xCount < xItemList.Length)
                        xObject = FENRIZALib.Shared.FieldByName(xObject, xItemList(xCount))
                        If xObject Is Nothing Then Return Nothing
                        ' Collections at intermediate segments are skipped. Only a collection at
                        ' the last segment is stored and returned; otherwise the loop ends and
                        ' Nothing is returned.
                        If GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(xObject.GetType()) AndAlso xCount = xItemList.Length - 1 Then
                            _DisplayClassObject = CType(xObject, FENRIZA.SharedRemoting.IPTGBaseClassCollection)
                            Return _DisplayClassObject
                        End If
                        xCount = xCount + 1
                    Loop
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the nearest enclosing FENRIZABaseSingleUC, or Nothing while the control is not
    ''' inside one.
    ''' </summary>
    Public Function ParentUCSingleItem() As FENRIZABaseSingleUC
        Dim xParent As Control = Me.Parent
        Do While Not xParent Is Nothing
            If TypeOf xParent Is FENRIZABaseSingleUC Then
                Return CType(xParent, FENRIZABaseSingleUC)
            Else
                xParent = xParent.Parent
            End If
        Loop
        Return Nothing
    End Function

    Private Sub StretchCheckList()
        ' ReDim Preserve keeps the existing flags by index and adds False entries for new items.
        ' Zero items gives an empty array, and shrinking drops the trailing flags.
        ReDim Preserve mItemsChecks(Me.Items.Count - 1)
    End Sub

    Private Sub mTimer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTimer1.Tick
        ' Disabling the timer first makes each tick fire once. The base OnDrawItem raises DrawItem
        ' for the stored row, and the flag makes the next pass through the override repaint
        ' mBounds as unselected.
        mTimer1.Enabled = False
        mRedrawingUnselected = True
        MyBase.OnDrawItem(New System.Windows.Forms.DrawItemEventArgs(mGraphics, Me.Font, mBounds, mIndex, System.Windows.Forms.DrawItemState.Default))

        ' The staged selected row becomes the target for the next tick.
        mGraphics = mGraphics_t
        mBounds = mBounds_t
        mIndex = mIndex_t
    End Sub

    ''' <summary>
    ''' Without Multiselect the current Text is returned as is. With fewer than two checked items
    ''' the current Text is also kept. For example, with checked items A, B and C, separator 1 ","
    ''' and separator 2 "&amp;", the builder gives "A,B,C," and then "A,B,C"; the last "," is at
    ''' position 3, so the result is "A,B &amp; C".
    ''' </summary>
    Private Function GetCommaText() As String
        Dim Result As New System.Text.StringBuilder("")
        If Not Me.Multiselect Then
            Return Me.Text
        Else
            Dim i As Integer
            For i = 0 To Me.Items.Count - 1
                If ItemsChecks(i) Then
                    Result.Append(Me.GetItemText(Me.Items(i)))
                    Result.Append(mItemSeparator1)
                End If
            Next
            'Strip off separator, add the separator
            Dim ResultText As String = Result.ToString
            If ResultText.Length = 0 Then Return Me.Text
            ResultText = ResultText.Substring(0, ResultText.Length - 1)

            Dim pos As Integer = ResultText.LastIndexOf(mItemSeparator1)
            If pos = -1 Then Return Me.Text()
            Dim ending As String = ResultText.Substring(pos)
            ResultText = ResultText.Substring(0, pos) & " " & ending.Replace(CStr(mItemSeparator1), CStr(mItemSeparator2) & " ")
            Return ResultText

        End If

    End Function

    ''' <summary>
    ''' Drops the display class reference and disposes the timer so no tick runs after disposal.
    ''' </summary>
    Private Sub CourtComboBox_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        _DisplayClassObject = Nothing
        If mTimer1 IsNot Nothing Then mTimer1.Dispose()
        mTimer1 = Nothing
    End Sub

End Class
