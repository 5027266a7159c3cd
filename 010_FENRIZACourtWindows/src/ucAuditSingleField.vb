''' <summary>
''' Shows audit history rows in the ugAudit grid and, through one editor data filter, replaces the
''' raw "Changed From" and "Changed To" values with text looked up by table and field name. Setting
''' DataSource binds the grid, attaches that single filter instance to both value columns, applies
''' the date format to "Modified" and resizes the columns. TableName and FieldName therefore need to
''' be set before cells are drawn. TranslationEnabled and ShowDescription write into the same filter
''' and refresh the grid so the cells are converted again.
''' </summary>
Public Class ucAuditSingleField
    Inherits System.Windows.Forms.UserControl
    Protected _DateFormat As String = "M/d/yyyy HH:mm:ss"
    Protected _TranslateIDs As Boolean = True
    ''' <summary>
    ''' Both value columns share this one instance. The control's TableName, FieldName,
    ''' TranslationEnabled and ShowDescription properties read and write its fields, so a change
    ''' reaches both columns at once.
    ''' </summary>
    Protected _Datafilter As New FieldDefaultsDataFilter

    Public Class FieldDefaultsDataFilter
        Implements Infragistics.Win.IEditorDataFilter
        Protected _TableName As String = ""
        Protected _FieldName As String = ""
        Protected _Enabled As Boolean = True
        Protected _ShowDescription As Boolean = False

        Public Property TableName() As String
            Get
                Return _TableName
            End Get
            Set(ByVal value As String)
                _TableName = value
            End Set
        End Property

        Public Property FieldName() As String
            Get
                Return _FieldName
            End Get
            Set(ByVal value As String)
                _FieldName = value
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property

        Public Property ShowDescription() As Boolean
            Get
                Return _ShowDescription
            End Get
            Set(ByVal value As Boolean)
                _ShowDescription = value
            End Set
        End Property


        ''' <summary>
        ''' Only a direction value of 1, with both names non-empty, is handled. In that case it
        ''' marks args.Handled and returns the text from AuditGetCodeForfieldValueTable. Otherwise
        ''' this method leaves Handled untouched and returns Nothing.
        ''' </summary>
        Public Function Convert(ByVal args As Infragistics.Win.EditorDataFilterConvertArgs) As Object Implements Infragistics.Win.IEditorDataFilter.Convert
            Dim codeValue As Object
            If _Enabled = True Then
                Select Case args.Direction
                    Case 1
                        ' The lookup needs both names. With either one empty, the case falls
                        ' through to the Nothing return below.
                        If _TableName <> "" AndAlso _FieldName <> "" Then
                            args.Handled = True
                            codeValue = CourtGlobal.Globals.AuditGetCodeForfieldValueTable(args.Value, TableName, FieldName, "", True, ShowDescription)
                            Return codeValue
                        End If
                    Case Else
                End Select
            End If

            codeValue = Nothing
            Return codeValue

        End Function

    End Class
    Public Property TableName() As String
        Get
            Return _Datafilter.TableName
        End Get
        Set(ByVal value As String)
            _Datafilter.TableName = value
        End Set
    End Property

    Public Property TranslationEnabled() As Boolean
        Get
            Return _Datafilter.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' Comparing first skips the redraw and autosize when the value is unchanged.
            If value <> _Datafilter.Enabled Then
                _Datafilter.Enabled = value
                ' Refresh redraws the cells so they pass through the filter again. The autosize
                ' then fits the columns to the new text widths.
                Me.ugAudit.Refresh()
                CourtGlobal.AutoSizeGridColumns(Me.ugAudit, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)
            End If
        End Set
    End Property

    Public Property ShowDescription() As Boolean
        Get
            Return _Datafilter.ShowDescription
        End Get
        Set(ByVal value As Boolean)
            If value <> _Datafilter.ShowDescription Then
                _Datafilter.ShowDescription = value
                ' While translation is off, the description setting has no visible effect, so the
                ' redraw is skipped. The setting takes effect on the next refresh.
                If _Datafilter.Enabled = True Then
                    Me.ugAudit.Refresh()
                    CourtGlobal.AutoSizeGridColumns(Me.ugAudit, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)
                End If
            End If
        End Set
    End Property

    Public Property FieldName() As String
        Get
            Return _Datafilter.FieldName
        End Get
        Set(ByVal value As String)
            _Datafilter.FieldName = value
        End Set
    End Property

    Public Property TranslateIDs() As Boolean
        Get
            Return _TranslateIDs
        End Get
        Set(ByVal value As Boolean)
            _TranslateIDs = value
        End Set
    End Property

    ''' <summary>
    ''' This value is read only when DataSource is set. Changing it afterward does not reformat
    ''' "Modified" until DataSource is assigned again.
    ''' </summary>
    Public Property DateFormat() As String
        Get
            Return _DateFormat
        End Get
        Set(ByVal value As String)
            _DateFormat = value
        End Set
    End Property

    Public Property DataSource() As Object
        Get
            Return Me.ugAudit.DataSource
        End Get
        Set(ByVal value As Object)
            ' The band's columns exist only after binding, so this assignment must come before the
            ' column lookups. The lookups use the keys "Changed From", "Changed To" and
            ' "Modified", which the bound source is expected to expose.
            Me.ugAudit.DataSource = value
            Me.ugAudit.DisplayLayout.Bands(0).Columns("Changed From").Editor.DataFilter = _Datafilter
            Me.ugAudit.DisplayLayout.Bands(0).Columns("Changed To").Editor.DataFilter = _Datafilter
            Me.ugAudit.DisplayLayout.Bands(0).Columns("Modified").Format = DateFormat
            CourtGlobal.AutoSizeGridColumns(Me.ugAudit, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.AllRowsInBand)
        End Set
    End Property

End Class
