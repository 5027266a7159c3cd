' Saves and restores per-user screen state as user preference records in
' CourtGlobal.Globals.UserPreferences, each keyed by an element name: UI persistence collections,
' splitter positions, control sizes, and grid layouts or column widths for UltraGrid and
' C1FlexGrid. Each Save routine writes a string into ElementData and its Load or Get counterpart
' parses the same format back, so the two halves of a pair must agree on the key and on the text
' layout. The module also looks up, updates or deletes per-form text replacements and hidden flags
' held in CourtGlobal.Globals.PersistTexts.
Imports FENRIZA.Court.Data
Imports System.Windows.Forms
Imports FENRIZA.Court
Imports FENRIZA.DradaNo
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.Court.Business
Imports System.Text
Imports C1.Win.C1FlexGrid


Module PersistUI

    ''' <summary>
    ''' Builds a PersistUICollection from the control's current state and writes each element as XML
    ''' into the preference named after that element, creating the record on first save. A failure
    ''' on one element is swallowed, so the rest are still saved. Callers get Nothing on every path.
    ''' </summary>
    Public Function PersistSaveControlData(ByVal pOldData As FENRIZA.DradaNo.PersistUICollection, ByVal ptControl As Control, ByVal psOptions As String) As FENRIZA.DradaNo.PersistUICollection

        If ptControl Is Nothing AndAlso pOldData Is Nothing Then Return Nothing

        If Not ptControl Is Nothing Then
            ' A control whose Tag reads "DO NOT SAVE" opts out of persistence;
            ' PersistLoadControlData checks the same marker.
            If FENRIZALib.Conversion.CStrFromObj(ptControl.Tag) = "DO NOT SAVE" Then Return Nothing

            Dim oData As New FENRIZA.DradaNo.PersistUICollection
            oData.CreateFromControl(ptControl, psOptions)

            For Each p As FENRIZA.DradaNo.UIPersistElement In oData.Values

                Try
                    ' The test uses reference identity (Is), so an element is skipped only when
                    ' pOldData holds that same instance; an equal but separate instance is still
                    ' saved.
                    If pOldData IsNot Nothing AndAlso pOldData.Contains(p.Name) AndAlso (CType(pOldData(p.Name), FENRIZA.DradaNo.UIPersistElement) Is p) Then Continue For

                    If CourtGlobal.Globals Is Nothing Then Continue For

                    Dim oClass As cUserPreference = CourtGlobal.Globals.UserPreferences.GetByElementName(p.Name)

                    If oClass Is Nothing Then
                        oClass = CourtGlobal.Globals.UserPreferences.CreateNew
                        oClass.NeedsAudit = False
                        oClass.UserID = CourtGlobal.CurrentUser.PartyID
                        oClass.ElementName = p.Name
                        ' The runtime type name of the element is recorded next to its XML.
                        oClass.ElementType = p.GetType.Name
                    End If

                    oClass.ElementData = FENRIZALib.Shared.SerializeObjectToXML(p, p.GetType)
                    oClass.Save()

                Catch ex As Exception


                End Try
            Next
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the collection from the control so every element starts with its current value, then
    ''' replaces each element that has a stored preference with the deserialized copy and applies
    ''' the result back to the control. Elements with no preference keep their current values.
    ''' </summary>
    Public Function PersistLoadControlData(ByVal ptControl As Control, Optional ByVal psOptions As String = "") As FENRIZA.DradaNo.PersistUICollection

        If ptControl IsNot Nothing AndAlso FENRIZALib.Conversion.CStrFromObj(ptControl.Tag) = "DO NOT SAVE" Then Return Nothing

        Dim oData As New FENRIZA.DradaNo.PersistUICollection
        oData.CreateFromControl(ptControl, psOptions)

        Dim oUpdateData As New ArrayList
        For Each p As FENRIZA.DradaNo.UIPersistElement In oData.Values
            Dim oClass As cUserPreference = CourtGlobal.Globals.UserPreferences.GetByElementName(p.Name)
            If oClass Is Nothing Then Continue For

            Dim oQObj As FENRIZA.DradaNo.UIPersistElement = Nothing
            Try
                ' If the stored XML fails to deserialize, a warning is logged and the element
                ' keeps its current value instead of aborting the load.
                oQObj = FENRIZALib.Shared.DeserializeXMLToObject(oClass.ElementData, GetType(DradaNo.UIPersistElement))
                oQObj.NeedToUpdate = True
                oUpdateData.Add(oQObj)

            Catch ex As Exception
                CourtGlobal.Globals.LogMessage("Could not Deserialize Load Item " & p.Name & ":" & ex.Message, ex,
                    TraceEventType.Warning, False)

            End Try

        Next

        ' The replacements are collected first and applied only after the loop, so oData is not
        ' changed while its Values are being enumerated.
        For Each p As FENRIZA.DradaNo.UIPersistElement In oUpdateData
            oData.Item(p.Name) = p
        Next

        oData.SetFromControl(ptControl, psOptions)

        Return oData
    End Function

    ''' <summary>
    ''' Reads the text that SaveSplitterLocation stores with Point.ToString. For "{X=120,Y=45}",
    ''' splitting on the comma gives "{X=120" and "Y=45}", and stripping the labels leaves 120 and
    ''' 45. A missing preference returns (0,0).
    ''' </summary>
    Public Function GetSplitterLocation(splitterName As String) As Point

        ' Both the collection and the record are refreshed, so the value read is the one now
        ' stored rather than a cached copy.
        CourtGlobal.Globals.UserPreferences.Refresh()

        Dim up = CourtGlobal.Globals.UserPreferences.GetByElementName(splitterName)

        If up IsNot Nothing Then

            up.Refresh()

            Dim x As Integer = 0, y As Integer = 0
            x = Convert.ToInt32(up.ElementData.Split(Convert.ToChar(","))(0).Replace("{X=", ""))
            y = Convert.ToInt32(up.ElementData.Split(Convert.ToChar(","))(1).Replace("Y=", "").Replace("}", ""))
            Return New Point(x, y)

        Else
            Return New Point(0, 0)

        End If

    End Function

    ''' <summary>
    ''' The location is stored in Point.ToString form, which is the exact layout GetSplitterLocation
    ''' parses.
    ''' </summary>
    Public Sub SaveSplitterLocation(splitterName As String, location As Point)

        Dim up = CourtGlobal.Globals.UserPreferences.GetOrCreatePreference(splitterName, Nothing, GetType(Point))
        up.ElementType = "Point"
        up.ElementData = location.ToString
        up.Save()

    End Sub

    ''' <summary>
    ''' The size is keyed by the control's Name and stored as Size.ToString, for example
    ''' "{Width=300, Height=200}". GetControlSize reads this back.
    ''' </summary>
    Public Sub SaveControlSize(c As Control)
        Dim up = CourtGlobal.Globals.UserPreferences.GetOrCreatePreference(c.Name, Nothing, GetType(Size))
        up.ElementType = "Size"
        up.ElementData = c.Size.ToString
        up.Save()
    End Sub

    Public Sub SaveGridLayout(gridLayoutKey As String, ug As UltraGrid)

        ' Nothing is saved when the grid is missing or has no rows, so an existing layout is not
        ' overwritten from an empty grid.
        If ug Is Nothing OrElse ug.Rows.Count <= 0 Then
            Exit Sub
        End If

        Dim layoutXML As String = String.Empty
        Dim ms As New System.IO.MemoryStream
        ug.DisplayLayout.SaveAsXml(CType(ms, System.IO.Stream))
        ' The stream is rewound after SaveAsXml so the reader starts at the beginning of the
        ' written XML.
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        Using sw As New System.IO.StreamReader(ms)
            layoutXML = sw.ReadToEnd()
        End Using

        Dim up = CourtGlobal.Globals.UserPreferences.GetOrCreatePreference(gridLayoutKey, String.Empty, GetType(String))
        up.ElementData = layoutXML
        up.Save()

    End Sub

    ''' <summary>
    ''' Applies the stored width to every column that the optional name filter accepts.
    ''' </summary>
    Public Sub SetCaseInformationGridColumnsWidth(c1g As C1FlexGrid, Optional filter As Predicate(Of String) = Nothing)
        For Each col As Column In c1g.Cols
            SetCaseInformationGridColumnWidth(c1g, col.Index, filter)
        Next
    End Sub

    Public Sub SetCaseInformationGridColumnWidth(c1g As C1FlexGrid, col As Integer, Optional filter As Predicate(Of String) = Nothing)
        If filter IsNot Nothing AndAlso Not filter.Invoke(c1g.Cols(col).Name) Then
            Exit Sub
        End If
        ' A result of 0 means there is no usable stored width, and the column is autosized
        ' instead.
        Dim w = GetCaseInformationGridColumnWidth(c1g, col)
        If w > 0 Then
            c1g.Cols(col).WidthDisplay = w
        Else
            c1g.AutoSizeCol(col, 10)
        End If
    End Sub

    ''' <summary>
    ''' The key has the form "frmCaseInformation|&lt;grid name&gt;|&lt;column name&gt;|ColumnWidth".
    ''' A missing record, text that does not parse, or a stored 0 all return 0.
    ''' </summary>
    Public Function GetCaseInformationGridColumnWidth(c1g As C1FlexGrid, col As Integer) As Integer
        Dim pref = CourtGlobal.Globals.UserPreferences.GetByElementName("frmCaseInformation|" + c1g.Name + "|" + c1g.Cols(col).Name + "|ColumnWidth")
        Dim result As Integer = 0
        If pref Is Nothing OrElse Not Int32.TryParse(pref.ElementData, result) OrElse result = 0 Then
            Return 0
        Else
            Return result
        End If
    End Function

    ''' <summary>
    ''' The same guards as the load side apply: an empty grid or a column rejected by the filter
    ''' leaves the stored width unchanged.
    ''' </summary>
    Public Sub SaveCaseInformationGridColumnWidth(c1g As C1FlexGrid, col As Integer, Optional filter As Predicate(Of String) = Nothing)
        If c1g Is Nothing OrElse c1g.Rows.Count <= 0 Then Exit Sub
        If filter IsNot Nothing AndAlso Not filter.Invoke(c1g.Cols(col).Name) Then
            Exit Sub
        End If
        Dim up = CourtGlobal.Globals.UserPreferences.GetOrCreatePreference("frmCaseInformation|" + c1g.Name + "|" + c1g.Cols(col).Name + "|ColumnWidth", String.Empty, GetType(String))
        up.ElementData = c1g.Cols(col).WidthDisplay.ToString
        up.Save()
    End Sub


    ''' <summary>
    ''' Keyed by the grid's Name alone, this stores the column names in their current order joined
    ''' by commas, for example "Date,Type,Status". A new record is created through Add, and its user
    ''' comes from CourtGlobal.Database.CurrentUser.
    ''' </summary>
    Public Sub SaveCaseInformationColumnOrder(c1g As C1FlexGrid)
        Dim up As cUserPreference = CourtGlobal.Globals.UserPreferences.GetByElementName(c1g.Name)
        If up Is Nothing Then
            up = CourtGlobal.Globals.UserPreferences.Add
            up.UserID = CourtGlobal.Database.CurrentUser.PartyID
            up.ElementName = c1g.Name
        End If

        Dim columns As New List(Of String)
        For e = 0 To c1g.Cols.Count - 1
            columns.Add(c1g.Cols(e).Name)
        Next

        up.ElementData = String.Join(",", columns)
        up.Save()
    End Sub


    ''' <summary>
    ''' The layout is stored as name|width pairs. Columns A at 80 and B at 120 give "A|80,B|120,"
    ''' and the trailing comma is then cut at the last comma, leaving "A|80,B|120".
    ''' </summary>
    Public Sub SaveGridLayout(gridLayoutKey As String, c1g As C1.Win.C1FlexGrid.C1FlexGrid)

        If c1g Is Nothing OrElse c1g.Rows.Count <= 0 Then
            Exit Sub
        End If

        Dim sbState As New StringBuilder(String.Empty)
        For Each col As C1.Win.C1FlexGrid.Column In c1g.Cols
            sbState.Append($"{col.Name}|{col.WidthDisplay.ToString()},")
        Next

        Dim layoutXML As String = sbState.ToString()
        layoutXML = layoutXML.Substring(0, layoutXML.LastIndexOf(","c))

        Dim up = CourtGlobal.Globals.UserPreferences.GetOrCreatePreference(gridLayoutKey, String.Empty, GetType(String))
        up.ElementData = layoutXML
        up.Save()

    End Sub

    Public Sub LoadGridLayoutXML(gridLayoutKey As String, ByRef ug As UltraGrid)

        Dim up = CourtGlobal.Globals.UserPreferences.GetByElementName(gridLayoutKey)
        If up IsNot Nothing Then
            ' The stored XML is turned into bytes with the system default encoding and handed to
            ' the grid as a stream.
            Using ms As New System.IO.MemoryStream(System.Text.Encoding.Default.GetBytes(up.ElementData))
                If ms IsNot Nothing Then
                    ug.DisplayLayout.LoadFromXml(CType(ms, System.IO.Stream))
                End If
            End Using
        End If

    End Sub


    ''' <summary>
    ''' Parses the name|width pairs written by the C1FlexGrid overload of SaveGridLayout and sets
    ''' each named column's display width.
    ''' </summary>
    Public Sub LoadGridLayoutXML(gridLayoutKey As String, c1g As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim up = CourtGlobal.Globals.UserPreferences.GetByElementName(gridLayoutKey)
        If up IsNot Nothing Then
            Dim vals As String() = up.ElementData.Split(",")

            For Each s As String In vals
                ' Any exception for one pair, such as a pair with no "|" or an unusable column
                ' name, is swallowed so the remaining pairs still apply.
                Try
                    Dim val = s.Split("|")
                    Dim k As String = val(0)
                    Dim v As String = val(1)

                    With c1g.Cols(k)
                        Integer.TryParse(v, .WidthDisplay)
                    End With

                Catch ex As Exception
                End Try
            Next
        End If

    End Sub

    ''' <summary>
    ''' Restores a size saved by SaveControlSize. From "{Width=300, Height=200}" the split yields
    ''' "{Width=300" and " Height=200}", which parse to 300 and 200; Convert.ToInt32 accepts the
    ''' leading space.
    ''' </summary>
    Public Sub GetControlSize(c As Control)
        Dim up = CourtGlobal.Globals.UserPreferences.GetByElementName(c.Name)
        If up IsNot Nothing Then
            ' The record is not refreshed when the current thread is named CreateGeneralScreens
            ' (compared case-insensitively); the cached value is used instead.
            If Not String.Compare(Threading.Thread.CurrentThread.Name, "CreateGeneralScreens", True) = 0 Then
                up.Refresh()
            End If
            Dim width As Integer = 0, height As Integer = 0
            ' An empty ElementData leaves the control's size unchanged.
            If up.ElementData <> String.Empty Then
                width = Convert.ToInt32(up.ElementData.Split(Convert.ToChar(","))(0).Replace("{Width=", ""))
                height = Convert.ToInt32(up.ElementData.Split(Convert.ToChar(","))(1).Replace("Height=", "").Replace("}", ""))
                c.Size = New Size(width, height)
                c.Refresh()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Matches an existing record on form, element, parent and control names. A new record is
    ''' created only when the replacement text is non-blank or the element is hidden. Blank text
    ''' that is not hidden deletes an existing record.
    ''' </summary>
    Public Function PersistTextData(pt As FENRIZA.SharedRemoting.PersistText) As FENRIZA.SharedRemoting.PersistText
        If CourtGlobal.Globals Is Nothing Then Return Nothing

        Dim pt2 As cPersistText = Nothing
        pt2 = CourtGlobal.Globals.PersistTexts.Where(Function(x) x.FormName = pt.FormName AndAlso x.ElementName = pt.ElementName AndAlso x.ParentName = pt.ParentName AndAlso x.ControlName = pt.ControlName).FirstOrDefault
        If pt2 IsNot Nothing Then
            ' If the text and the hidden state are unchanged, the existing record is returned
            ' without saving.
            If pt2.TextReplacement = pt.TextReplacement AndAlso pt2.Hidden = pt.Hidden Then
                Return pt2.ToPersistText
            Else
                If pt.TextReplacement.Trim.Length = 0 AndAlso Not pt.Hidden Then
                    pt2.Delete(True)
                Else
                    pt2.TextReplacement = pt.TextReplacement
                    pt2.Hidden = pt.Hidden
                    pt2.Save()
                End If
            End If
        Else

            If pt.TextReplacement.Trim.Length > 0 OrElse pt.Hidden Then
                pt2 = CourtGlobal.Globals.PersistTexts.CreateNew
                pt2.FormName = pt.FormName
                pt2.ParentName = pt.ParentName
                pt2.ParentContainerName = pt.ParentContainerName
                pt2.ControlName = pt.ControlName
                pt2.ControlType = pt.ControlType
                pt2.ElementName = pt.ElementName
                pt2.TextReplacement = pt.TextReplacement
                pt2.Hidden = pt.Hidden
                pt2.Save()
            End If

        End If
        ' After a delete, pt2 still refers to the deleted record and is converted and returned.
        ' Nothing is returned only when no record existed and none was created.
        If pt2 IsNot Nothing Then Return pt2.ToPersistText
        Return Nothing
    End Function

    ''' <summary>
    ''' A blank or whitespace parent name returns every replacement for the form; otherwise the
    ''' parent must match as well. When Globals is not set, the result is Nothing rather than an
    ''' empty list.
    ''' </summary>
    Public Function GetTextPersistData(formName As String, Optional parentname As String = "") As List(Of FENRIZA.SharedRemoting.PersistText)
        Dim retVal As List(Of FENRIZA.SharedRemoting.PersistText) = Nothing
        If CourtGlobal.Globals IsNot Nothing Then
            If parentname.Trim.Length = 0 Then
                retVal = CourtGlobal.Globals.PersistTexts.Where(Function(x) x.FormName = formName).Select(Function(x) x.ToPersistText).ToList
            Else
                retVal = CourtGlobal.Globals.PersistTexts.Where(Function(x) x.FormName = formName AndAlso
                                                               x.ParentName = parentname).Select(Function(x) x.ToPersistText).ToList
            End If
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Reports whether the current user holds the AdministerUITextReplacements right, and returns
    ''' False when Globals is not set.
    ''' </summary>
    Public Function PersistTextAdministrator() As Boolean
        If CourtGlobal.Globals IsNot Nothing Then
            Return CourtGlobal.Globals.Database.CurrentUser.Rights.OnlyCanAccess("AdministerUITextReplacements")
        Else
            Return False
        End If
    End Function

End Module
