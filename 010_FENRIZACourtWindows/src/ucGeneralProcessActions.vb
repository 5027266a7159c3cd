' Shows a case's process actions inside the ugbWarrants group box by hosting one
' ucProcessActionGrid. Assigning CaseObject, directly or through the case constructor, calls
' SetupDisplay, which builds the grid the first time and afterwards re-applies GeneralHeaderFormat
' and rebinds CaseProcessActions. Set GeneralHeaderFormat before CaseObject, because the format is
' only read during that setup. A Nothing case goes to ClearData.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucGeneralProcessActions
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region " Data Members "
    Private _case As cCase
    Private _GeneralHeaderFormat As String = String.Empty
#End Region     'Data Members

#Region " Constructors "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal [case] As cCase)
        Me.New()

        CaseObject = [case]
    End Sub
#End Region     'Constructors

#Region " Properties "
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            If value IsNot _case Then
                _case = value
            End If

            ' This runs even when the same case is assigned again, so reassigning refreshes the
            ' grid.
            SetupDisplay()
        End Set
    End Property
    Public Property GeneralHeaderFormat() As String
        Get
            Return _GeneralHeaderFormat
        End Get
        Set(ByVal value As String)
            _GeneralHeaderFormat = value
        End Set
    End Property
#End Region     'Properties

#Region " Methods "
    Private Sub SetupDisplay()
        Dim ucPA As ucProcessActionGrid

        ' Once the group box is disposed or disposing, assignments change no display.
        If Not (ugbWarrants.IsDisposed OrElse ugbWarrants.Disposing) Then

            If Not _case Is Nothing Then

                ' GlobalClass may be Nothing, so it is checked before Settings is read.
                If (Not _case.GlobalClass Is Nothing) AndAlso _case.GlobalClass.Settings.MuniSystem Then
                    ugbWarrants.Text = "Process"
                End If

                ' The grid is found by the Name given to it below.
                If Not ugbWarrants.Controls.ContainsKey("ucProcessActionGrid") Then
                    ' After clearing, the grid is the only child, which is why the else branch
                    ' reads it as Controls(0).
                    ugbWarrants.Controls.Clear()

                    ucPA = New ucProcessActionGrid(_case.CaseProcessActions)

                    ucPA.SetGridPerGenerlHeaderFormat(GeneralHeaderFormat)
                    ucPA.Dock = DockStyle.Fill
                    ucPA.Name = "ucProcessActionGrid"

                    With ucPA
                        ugbWarrants.Controls.Add(ucPA)
                        .BringToFront()
                    End With
                Else
                    DirectCast(ugbWarrants.Controls(0), ucProcessActionGrid).SetGridPerGenerlHeaderFormat(GeneralHeaderFormat)
                    DirectCast(ugbWarrants.Controls(0), ucProcessActionGrid).CaseProcessActions = _case.CaseProcessActions

                End If
            Else
                ClearData()
            End If

        End If

    End Sub
    Public Sub ClearData()

        _case = Nothing

        If ugbWarrants.Controls.ContainsKey("ucProcessActionGrid") Then
            ' _case was just cleared, so the grid is refreshed with Nothing.
            DirectCast(ugbWarrants.Controls("ucProcessActionGrid"), ucProcessActionGrid).RefreshControl(_case)
        End If

    End Sub

#End Region     'Methods

End Class
