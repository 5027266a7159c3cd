Imports System.Data.Common
' The in-court window's buttons as its presentation sets them: which quick links (the buttons
' down the left side) and which sentencing tabs it shows, in what order and under what caption.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The buttons of the in-court presentation that fits a case's court type and an event type
    ''' (tblIcpPresentation: one of that event type before one for any event type). With no such
    ''' presentation the ID is 0, whose quick links tblIcpPresentationQuickLink holds as defaults.
    ''' </summary>
    Public Class ICPButtons
        Implements IDisposable

        Private _QuickLinkButtons As New List(Of QuickLinkButton)
        Private _SentencingButtons As New List(Of SentencingButton)

        Public ReadOnly Property ICPPresentationID As Integer

        Public Sub New(ByVal pCase As cCase, ByVal pEventTypeID As Integer, ByVal pGlobals As cGlobal)
            Dim lDB As FENRIZADataBase = pGlobals.Database
            Dim lCmd As DbCommand = lDB.GetCommand("SELECT IcpPresentationID, EventTypeID FROM tblIcpPresentation WHERE CourtTypeID = @CourtTypeID AND (EventTypeID = @EventTypeID OR EventTypeID IS NULL) ORDER BY IcpPresentationID")
            lCmd.Parameters.Add(lDB.Param("@CourtTypeID", pCase.CourtTypeID))
            lCmd.Parameters.Add(lDB.Param("@EventTypeID", pEventTypeID))
            Dim lRows = lDB.GetDataSet(lCmd, False).Tables(0).Rows.Cast(Of DataRow).ToList
            Dim lRow As DataRow = If(lRows.FirstOrDefault(Function(r) Not IsDBNull(r("EventTypeID"))), lRows.FirstOrDefault)
            If lRow IsNot Nothing Then _ICPPresentationID = CIntFromObj(lRow("IcpPresentationID"))

            lCmd = lDB.GetCommand("SELECT ControlName, Caption, Sequence, Visible FROM tblIcpPresentationQuickLink WHERE IcpPresentationID = @IcpPresentationID")
            lCmd.Parameters.Add(lDB.Param("@IcpPresentationID", _ICPPresentationID))
            For Each lButton As DataRow In lDB.GetDataSet(lCmd, False).Tables(0).Rows
                ' Interned, as the window finds a button by the identity of its Tag string.
                _QuickLinkButtons.Add(New QuickLinkButton With {.ControlName = String.Intern(CStrFromObj(lButton("ControlName")).Trim),
                    .Caption = CStrFromObj(lButton("Caption")), .Sequence = CIntFromObj(lButton("Sequence")), .Visible = CBoolFromObj(lButton("Visible"))})
            Next

            lCmd = lDB.GetCommand("SELECT TabName, Caption, Sequence, Visible FROM tblIcpPresentationSentencingTab WHERE IcpPresentationID = @IcpPresentationID")
            lCmd.Parameters.Add(lDB.Param("@IcpPresentationID", _ICPPresentationID))
            For Each lButton As DataRow In lDB.GetDataSet(lCmd, False).Tables(0).Rows
                _SentencingButtons.Add(New SentencingButton With {.TabName = CStrFromObj(lButton("TabName")).Trim,
                    .Caption = CStrFromObj(lButton("Caption")), .Sequence = CIntFromObj(lButton("Sequence")), .Visible = CBoolFromObj(lButton("Visible"))})
            Next
        End Sub

        Public ReadOnly Property QuickLinkButtons As List(Of QuickLinkButton)
            Get
                Return _QuickLinkButtons
            End Get
        End Property

        Public ReadOnly Property SentencingButtons As List(Of SentencingButton)
            Get
                Return _SentencingButtons
            End Get
        End Property

        ''' <summary>The caption the presentation gives the sentencing tab; its key when it gives none.</summary>
        Public Function SentencingTabText(ByVal pTabKey As String) As String
            Dim lButton As SentencingButton = _SentencingButtons.FirstOrDefault(Function(b) String.Equals(b.TabName, pTabKey, StringComparison.OrdinalIgnoreCase))
            If lButton Is Nothing OrElse lButton.Caption.Trim.Length = 0 Then Return pTabKey
            Return lButton.Caption
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _QuickLinkButtons.Clear()
            _SentencingButtons.Clear()
        End Sub

    End Class

    ''' <summary>A quick link: the button whose Tag is ControlName (the tab it opens).</summary>
    Public Class QuickLinkButton
        Public Property ControlName As String = ""
        Public Property Caption As String = ""
        Public Property Sequence As Integer
        Public Property Visible As Boolean
    End Class

    ''' <summary>A sentencing tab, by its key.</summary>
    Public Class SentencingButton
        Public Property TabName As String = ""
        Public Property Caption As String = ""
        Public Property Sequence As Integer
        Public Property Visible As Boolean
    End Class

End Namespace
