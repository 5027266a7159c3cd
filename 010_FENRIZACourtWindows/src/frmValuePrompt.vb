' Shows a modal prompt that asks for one value per parameter code. It writes the answers back into
' the caller's value list. The constructor keeps both lists, and the form's Load event builds one
' input control per code. OK then copies each control's value into the value list at the index
' stored in the control's Name. Because the list is a reference type, the caller sees these
' changes.
Imports DradaNo.Windows
Imports FENRIZALib

Public Class frmValuePrompt

    ''' <summary>
    ''' This is the caller's list, not a copy. Its index i pairs with _valuecodes(i), and
    ''' btnOK_Click overwrites its entries.
    ''' </summary>
    Private _values As List(Of Object) = Nothing
    ''' <summary>
    ''' Each code splits on "~~" into a type name, a combo source and a question, so it needs at
    ''' least three parts.
    ''' </summary>
    Private _valuecodes As List(Of String) = Nothing

    Public Sub New(ByVal pValues As List(Of Object), ByVal pValueCodes As List(Of String))
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _values = pValues
        _valuecodes = pValueCodes

    End Sub

    Private Sub SetupDisplay()

        Dim pitem As SearchItemInterface = Nothing
        Dim mDetail() As String = Nothing
        Dim i As Integer
        Dim l As Integer = _valuecodes.Count - 1
        Dim c As Integer = 0

        ParametersTableLayoutPanel.RowCount = l

        For i = 1 To l
            ParametersTableLayoutPanel.RowStyles.Add(
                New RowStyle(SizeType.AutoSize))
        Next

        ' The loop runs from 0 to Count-1, so every code gets a control. Its Name is the index,
        ' which btnOK_Click parses back with CInt.
        For i = 0 To l
            mDetail = Split(_valuecodes(i), "~~")

            ' A non-blank second part always gives a combo, whatever the type name says.
            If mDetail(1).Trim.Length > 0 Then
                pitem = New ucSearchItemCombo(mDetail(1)) With
                    {.Name = i.ToString, .Dock = DockStyle.Fill}
            Else
                ' Boolean and Date/DateTime get their own controls. Int16, Int32, String and any
                ' other type fall back to a text item.
                Select Case ConvertStringToDBType(mDetail(0))
                    Case System.Data.DbType.Int16, System.Data.DbType.Int32
                        pitem = New ucSearchItemText() With
                            {.Name = i.ToString, .Dock = DockStyle.Fill}
                    Case System.Data.DbType.Boolean
                        Dim pItem2 As New ucSearchItemBoolean
                        pItem2.Dock = DockStyle.Fill
                        pItem2.Name = i.ToString
                        pitem = pItem2

                    Case System.Data.DbType.Date, System.Data.DbType.DateTime
                        pitem = New ucSearchItemDateTime() With
                            {.Name = i.ToString, .Dock = DockStyle.Fill}

                    Case System.Data.DbType.String
                        pitem = New ucSearchItemText() With
                            {.Name = i.ToString, .Dock = DockStyle.Fill}
                    Case Else
                        pitem = New ucSearchItemText() With
                            {.Name = i.ToString, .Dock = DockStyle.Fill}
                End Select
            End If
            pitem.ParamQuestion = mDetail(2)
            pitem.ParamFieldType = ConvertStringToDBType(mDetail(0))
            ParametersTableLayoutPanel.Controls.Add(pitem, 0, c)

            ' A preset value is shown through CStr, so a non-string value must convert to text.
            If _values(i) IsNot Nothing Then
                pitem.ParamValue = CStr(_values(i))
            End If

        Next

        ' This centres the form on the screen. For example, a 1080-pixel screen and a 400-pixel
        ' form give Top = 540 - 200 = 340.
        Me.Top = (My.Computer.Screen.Bounds.Height \ 2) -
                 (Me.Height \ 2)
        Me.Left = (My.Computer.Screen.Bounds.Width \ 2) -
                 (Me.Width \ 2)
        ' This caps the form at three quarters of the screen, so a 1920x1080 screen allows at most
        ' 1440x810.
        Me.MaximumSize = New Size(
            CInt(My.Computer.Screen.Bounds.Width * 0.75),
            CInt(My.Computer.Screen.Bounds.Height * 0.75))


        Array.Clear(mDetail, 0, mDetail.Length)
        Array.Resize(mDetail, 0)


    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim n As Integer

        ' The first control whose ParamValue is Nothing stops the loop and leaves the form open.
        ' Values from controls copied before it stay written in _values.
        For i = 0 To ParametersTableLayoutPanel.Controls.Count - 1
            If TypeOf ParametersTableLayoutPanel.Controls(i) Is SearchItemInterface Then
                If DirectCast(ParametersTableLayoutPanel.Controls(i), SearchItemInterface).ParamValue Is Nothing Then
                    MessageBox.Show("Please enter all values",
                                    "Missing Value",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                n = CInt(ParametersTableLayoutPanel.Controls(i).Name)
                _values(n) = DirectCast(ParametersTableLayoutPanel.Controls(i), SearchItemInterface).ParamValue
            End If
        Next


        ' Setting DialogResult closes the modal form and returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub frmValuePrompt_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' This drops the form's references to the caller's lists once the form is disposed.
        _valuecodes = Nothing
        _values = Nothing
    End Sub

    Private Sub frmValuePrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetupDisplay()
    End Sub
End Class
