' Declares the column positions for two of the form's grids and the delegate signatures that
' frmMain's events use. It also defines helper classes outside the form. Forms groups cQuery items
' into named FormsMenu entries, but only for queries whose ProgramControl is "case" or
' "caseevent". FormsMenu turns its queries into a cLookups collection.
' ChangeSizeScrollButtonFilter enlarges the tab scroll buttons and shortens the tab row each time
' the control builds a tab header area. PopulateChargesListArgument carries a reload flag and a
' case list together.
Option Strict Off
Option Explicit On

#Region " Imports: "
Imports System
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Constants
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTabs
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Structures: "
    ''' <summary>
    ''' Members take implicit values from 0, so CaseChargeID is 0 and ChargePoints is 12. Each
    ''' member's position is its value, so moving one renumbers everything after it.
    ''' </summary>
    Private Enum eCol
        CaseChargeID
        ChargeCount
        CourtActionTaken
        CaseNumber
        ChargeDescription
        Level
        Degree
        ProsecutorFinalAction
        SetBondAmount
        AmendedBondAmount
        ActualBondAmount
        BondType
        ChargePoints
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so AssessedFee = 1 and FeeDueDate = 10. Inserting or reordering members
    ''' shifts every value after it.
    ''' </summary>
    Private Enum SentencingGridColumns
        AssessedFee = 1
        Fee
        ChargeCount
        BaseFineAmt
        TotalFee
        Paid
        WaiverAmt
        Due
        EffectiveDate
        FeeDueDate
    End Enum
#End Region

#Region " Events: "
    ''' <summary>
    ''' ext is passed ByRef, so a handler can set it and the code raising the event reads the
    ''' changed value afterwards.
    ''' </summary>
    Public Delegate Sub OverrideEventHandler( _
                        ByRef ext As Boolean, _
                        ByVal item As FENRIZA.SharedRemoting.FENRIZABaseClassItem, _
                        ByVal str As String)
    Public Delegate Sub AddCaseToDocketEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ClearChosenEventsEventHandler()
    Public Delegate Sub EmailSummaryEventHandler(ByVal caseList As List(Of cCase), ByVal e As System.EventArgs)
    Public Delegate Sub ShowAddCaseEventEventHandler(ByVal currentCase As cCase)
    Public Delegate Sub ShowAddLienEventHandler(ByVal currentCase As cCase)
    Public Delegate Sub ShowAddPostBondEventEventHandler(ByVal currentCase As cCase, _
                                                         ByVal caseBond As cCaseBond)
    Public Delegate Sub ShowAddSpecialCaseEventEventHandler(ByVal currentCase As cCase)
    Public Delegate Sub OpenSingleCaseEventHandler( _
                        ByVal sender As Object, _
                        ByVal e As System.EventArgs, ByVal pCaseID As Integer)
    Public Delegate Sub ShowManageLiensEventHandler(ByVal currentCase As cCase)
    Public Delegate Sub PayEstreatureEventHandler(ByVal caseBond As FENRIZA.Court.Business.cCaseBond)
    Public Delegate Sub MotionBondEventHandler(ByVal caseBond As FENRIZA.Court.Business.cCaseBond)
    Public Delegate Sub PrintCPA_TypeEventHandler(ByVal processAction As cCaseProcessAction, ByVal pshowDialog As Boolean)
    Public Delegate Sub RefreshDocketScreenEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub RemoveCaseFromDocketEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ShowCaseHistoryEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal pcase As cCase)
    Public Delegate Sub ShowCaseNotesEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal pcase As cCase)

    ''' <summary>
    ''' querySaveHeader is ByRef, so a handler can assign or replace the header and the caller
    ''' receives it.
    ''' </summary>
    Public Delegate Sub PrintFormEventHandler(ByVal queryId As Integer, _
                                              ByVal pcCase As cCase, _
                                              ByVal courtEvent As cEvent, _
                                              ByRef querySaveHeader As cQuerySaveHeader)

    Public Delegate Sub PrintInCourtFormEventHandler(ByVal aryQuerySaveHeaders() As cQuerySaveHeader, _
                                                     ByVal pGlobalCases As cCases)

    ''' <summary>
    ''' querysaveheader is ByRef, so the header a handler produces flows back to the caller. All the
    ''' other arguments are inputs only.
    ''' </summary>
    Public Delegate Sub PrintInCourtFormWithItemsEventHandler( _
                                    ByVal query As cQuery, _
                                    ByVal items As List(Of FENRIZABaseClassItem), _
                                    ByVal pCase As cCase, _
                                    ByVal pEvent As cEvent, _
                                    ByVal pDestinationObject As FENRIZABaseClassItem, _
                                    ByVal printWithoutDialog As Boolean, _
                                    ByRef querysaveheader As cQuerySaveHeader, _
                                    ByVal returnPDFStream As Boolean)

    ''' <summary>
    ''' frm is ByRef, so a handler can supply the Form instance for the caller to use with the given
    ''' group box.
    ''' </summary>
    Public Delegate Sub SupplyGenericFormEventHandler(ByRef frm As Form, ByVal ugb As UltraGroupBox)

    Public Delegate Sub ReleaseBondEventHandler(ByVal caseBond As cCaseBond, ByVal bondAction As cBondAction)
    ''' <summary>
    ''' caseBond, summaryItem and summary are all ByRef, so a handler may replace any of these
    ''' references. extraCaseFees is passed by value, although its list contents can still be
    ''' changed.
    ''' </summary>
    Public Delegate Sub ShowReleaseBondEventHandler(ByRef caseBond As cCaseBond, ByRef summaryItem As ucSummaryItem, ByRef summary As ucSummary, ByVal extraCaseFees As List(Of cCaseFee))
    ''' <summary>
    ''' actionTaken is ByRef, so the handler's chosen release action is returned to the caller
    ''' through it.
    ''' </summary>
    Public Delegate Sub SelectReleaseEventHandler(ByRef actionTaken As cCaseBondActionTaken, ByVal caseBond As cCaseBond)
    Public Delegate Sub SelectionChangedEventHandler(ByRef sender As frmMain, ByVal caseIDs As IEnumerable(Of Integer))

    Public Delegate Sub SendEmailEventHandler(ByVal pcase As cCase, ByVal e As System.EventArgs)
    Public Delegate Sub ClearAttachmentsEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ShowDocketLookupsEventHandler(ByVal caseDockets As cCaseDockets, ByVal docketTextBox As FENRIZA.Court.CourtControls.DocketEntryTextBox)
    Public Delegate Sub ShowCaseChargeFeesEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal pCharge As FENRIZA.Court.Business.cCaseCharge)

    Public Delegate Sub ShowDocketImagesEventHandler(ByVal cd As Business.cCaseDocket, _
                                                     ByVal pcase As Business.cCase)

    ''' <summary>
    ''' listResults is ByRef, so a handler can assign a new list, not just fill the one passed in.
    ''' </summary>
    Public Delegate Sub ShowSearchCaseEventHandler(ByVal partyID As Integer, ByRef listResults As List(Of Integer))

    Public Delegate Sub ShowRecommendationEventHandler(ByVal cc As cCaseCharge, ByVal pcase As cCase)

    Public Delegate Sub ShowProcessActionEventHandler(ByVal currentCase As cCase, ByVal processactionID As Integer, ByVal processActionTypeID As Integer)

    Public Delegate Sub ShowPendingDocumentsEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal eDocumentStatus As enumFinalizeStatus)

    Public Delegate Sub ShowManageWaivesEventHandler(ByVal currentCase As cCase, ByVal caseFeeID As Integer)
#End Region

End Class

#Region "Forms"
    ''' <summary>
    ''' A list of FormsMenu entries that is searched by menu name rather than by position.
    ''' </summary>
    Public Class Forms
        Inherits List(Of FormsMenu)

        ''' <summary>
        ''' Calls ToLower on ProgramControl, so that value must not be Nothing. Any other
        ''' ProgramControl is ignored and the function returns Nothing. For example, two queries
        ''' with "CaseEvent" give one menu named "CaseEvent" holding both queries.
        ''' </summary>
        Public Function AddMenuItem(ByVal query As Business.cQuery) As FormsMenu
            Dim FM As FormsMenu = Nothing
            Dim MenuName As String

            If query.ProgramControl.ToLower = "case" OrElse query.ProgramControl.ToLower = "caseevent" Then
                MenuName = query.ProgramControl

                '** Get Header From Collection **
                FM = Me.Item(MenuName)
                If FM Is Nothing Then
                    FM = New FormsMenu
                    ' The menu keeps the casing of the first query seen. A later "caseevent" query
                    ' joins a menu already named "CaseEvent".
                    FM.MenuName = query.ProgramControl
                    Me.Add(FM)
                End If
                '** Add Item **
                FM.Items.Add(query)
            End If
            Return FM
        End Function

        ''' <summary>
        ''' Scans the entries in order and compares names ignoring case. The first match wins, and
        ''' if nothing matches the result is Nothing.
        ''' </summary>
        Public Function Item(ByVal menuName As String) As FormsMenu
            For Each FM As FormsMenu In Me
                If String.Compare(FM.MenuName, menuName, True) = 0 Then
                    Return FM
                End If
            Next
            Return Nothing
        End Function
    End Class
    ''' <summary>
    ''' One menu: a name, an initially empty list of sub menus, and the queries that belong under
    ''' it.
    ''' </summary>
    Public Class FormsMenu
        Private _menuName As String = String.Empty
        Private _subMenu As New List(Of FormsMenu)
        Private _items As New List(Of cQuery)

#Region " Properties: "
        Public Property MenuName() As String
            Get
                Return _menuName
            End Get
            Set(ByVal Value As String)
                _menuName = Value
            End Set
        End Property

        Public ReadOnly Property SubMenus() As List(Of FormsMenu)
            Get
                Return _subMenu
            End Get
        End Property

        Public ReadOnly Property Items() As List(Of cQuery)
            Get
                Return _items
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Builds one cLookup per query, in the order of Items, so an empty Items list gives an
        ''' empty cLookups. Every lookup gets group "Forms" and the same DisplayOrder of 99999, so
        ''' display order does not separate them.
        ''' </summary>
        Public Function CreateLookupsFromItems() As cLookups
            Dim lookups As New cLookups(Nothing, Nothing)
            Dim lookup As cLookup

            For Each item As cQuery In Me.Items
                lookup = New cLookup(Nothing, Nothing)
                ' Set before the With block so it is already in force when the fields below are
                ' assigned.
                lookup.SuppressDirty = True
                With lookup
                    .ID = item.ID
                    .Code = item.QueryKey
                    ' Active comes from the query's ICPReport value, not from any separate active
                    ' flag.
                    .Active = item.ICPReport
                    .Description = item.Description
                    .LookupGroup = "Forms"
                    .DisplayOrder = 99999
                End With
                lookups.Add(lookup)
            Next
            Return lookups
        End Function

    End Class

#End Region

#Region " Classes: "

    ''' <summary>
    ''' Plugged into the tab control's element creation. It changes element rectangles only after
    ''' the control has created the children of a tab header area.
    ''' </summary>
    Public Class ChangeSizeScrollButtonFilter
        Implements Infragistics.Win.IUIElementCreationFilter

        Private Sub AfterCreateChildElements(ByVal parent As Infragistics.Win.UIElement) Implements Infragistics.Win.IUIElementCreationFilter.AfterCreateChildElements
            Dim headerArea As TabHeaderAreaUIElement = TryCast(parent, TabHeaderAreaUIElement)

            'Access the TabScrollButtonUIElement
            If TypeOf parent Is TabHeaderAreaUIElement AndAlso headerArea IsNot Nothing Then
                Dim scrollButtons As TabScrollButtonUIElement = DirectCast(parent.GetDescendant(GetType(TabScrollButtonUIElement)), TabScrollButtonUIElement)
                If scrollButtons IsNot Nothing Then
                    ' Moves the left edge 183 left and the top edge 20 up, and adds the same
                    ' amounts to width and height, so the right and bottom edges stay put. For
                    ' example, (400, 30, 40, 20) becomes (217, 10, 223, 40).
                    scrollButtons.Rect = New System.Drawing.Rectangle(scrollButtons.Rect.X - 183, scrollButtons.Rect.Y - 20, scrollButtons.Rect.Width + 183, scrollButtons.Rect.Height + 20)  'Grow the ScrollButtons
                End If
            End If

            'Access the TabRowUIElement
            If TypeOf parent Is TabHeaderAreaUIElement AndAlso headerArea IsNot Nothing Then
                ' Runs after the scroll buttons are resized, on the same header area. The two
                ' changes are independent of each other.
                Dim tabRow As TabRowUIElement = DirectCast(parent.GetDescendant(GetType(TabRowUIElement)), TabRowUIElement)
                If tabRow IsNot Nothing Then
                    ' Only the height changes, so the bottom edge moves up 20 while the top stays
                    ' fixed. For example, (0, 0, 500, 40) becomes (0, 0, 500, 20).
                    tabRow.Rect = New System.Drawing.Rectangle(tabRow.Rect.X, tabRow.Rect.Y, tabRow.Rect.Width, tabRow.Rect.Height - 20) 'Shrink the TabRowUIElement
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returning False lets the control create child elements as usual, which
        ''' AfterCreateChildElements then adjusts.
        ''' </summary>
        Private Function BeforeCreateChildElements(ByVal parent As Infragistics.Win.UIElement) As Boolean Implements Infragistics.Win.IUIElementCreationFilter.BeforeCreateChildElements
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Auto-properties with no defaults set, so ForceReload starts False and Cases starts as
    ''' Nothing until assigned.
    ''' </summary>
    Public Class PopulateChargesListArgument
        Public Property ForceReload() As Boolean
        Public Property Cases() As List(Of Business.cCase)
    End Class
#End Region
