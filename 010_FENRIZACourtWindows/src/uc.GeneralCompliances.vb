' Embeds a ucCompliances list in the ugbCompliances group box for the assigned case's compliances.
' Assigning CaseObject runs SetupDisplay, which creates the list once and afterwards refreshes it
' with the case's CaseCompliances. A null case goes to ClearData, which refreshes the list with no
' compliances but keeps it in place.
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucGeneralCompliances
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region " Constructors "

    ''' <summary>
    ''' This constructor is private, so the case constructor is the only way to create the control.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal [case] As FENRIZA.Court.Business.cCase)
        Me.New()

        Me.CaseObject = [case]

    End Sub

#End Region

#Region " Fields "

    Private _case As Business.cCase

#End Region

#Region " Properties "

    Public Property CaseObject() As Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As Business.cCase)
            If Not Value Is _case Then
                _case = Value
            End If
            SetupDisplay()
        End Set
    End Property

#End Region

#Region " Methods "

    Private Sub SetupDisplay()
        ' Returns early once the group box is disposed or disposing.
        If ugbCompliances.IsDisposed OrElse ugbCompliances.Disposing Then Return
        If _case Is Nothing Then
            ClearData()
            Return
        End If

        ' When the case's global settings mark a MuniSystem, the group box is titled Requirements
        ' instead.
        If Not _case.GlobalClass Is Nothing AndAlso _case.GlobalClass.Settings.MuniSystem = True Then
            ugbCompliances.Text = "Requirements"
        End If

        ' The name lets later calls find the list with ContainsKey and take the refresh branch.
        If Not ugbCompliances.Controls.ContainsKey("ucCompliances") Then
            ugbCompliances.Controls.Clear()
            Dim uc As New ucCompliances(_case.CaseCompliances)
            uc.Dock = DockStyle.Fill
            uc.Name = "ucCompliances"
            ugbCompliances.Controls.Add(uc)
            uc.BringToFront()
        Else
            If Not _case Is Nothing Then
                ' Controls(0) is the list, because the creation branch clears the box before
                ' adding it.
                CType(ugbCompliances.Controls(0), ucCompliances).RefreshControl(_case.CaseCompliances)
            End If
        End If
    End Sub

    Public Sub ClearData()
        Me._case = Nothing
        If ugbCompliances.Controls.ContainsKey("ucCompliances") Then
            ' Passes a null cCaseCompliances reference, so the list is refreshed with no
            ' compliances.
            Dim compliances As cCaseCompliances = Nothing
            CType(ugbCompliances.Controls("ucCompliances"), ucCompliances).RefreshControl(compliances)
        End If
    End Sub

#End Region

End Class
