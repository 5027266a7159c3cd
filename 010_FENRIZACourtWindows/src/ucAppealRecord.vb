' Partial half of a designer-generated user control that holds its component container, its
' toolbar dock areas and private fields for cases, two image views, a new index entry and dragged
' grid rows. Dispose releases the components and IX on explicit disposal, then the two toolbar
' managers, and always ends with the base Dispose.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAppealRecord
    Inherits FENRIZA.DradaNo.FENRIZAUserControl


#Region "Windows Form Designer generated code"

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if an earlier disposal step throws.
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                    ' IX is released only when components is not Nothing, and is set to Nothing so
                    ' that a second Dispose skips it.
                    If IX IsNot Nothing Then
                        IX.Dispose()
                        IX = Nothing
                    End If
                End If
            End If
            ' The toolbar managers are released whether or not disposing is True, and before the
            ' base class disposes.
            MyBase.DisposeToolbars(Me.utmEntry)
            MyBase.DisposeToolbars(Me.utmRecord)
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents _pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _pnlspRightHorizontal_Top_Base_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _ucAppealRecord_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _ucAppealRecord_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _ucAppealRecord_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _ucAppealRecord_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
#End Region

    Private colCases As List(Of FENRIZA.Court.Business.cCase)
    Private IXMain As Drarivan.ImagXpressSdk.ImageXView
    Private IXDoc As Drarivan.ImagXpressSdk.ImageXView
    Private _NewEntry As FENRIZA.Court.Business.cIndexEntry
    Private SelectedDragRows As List(Of C1.Win.C1FlexGrid.Row)

End Class
