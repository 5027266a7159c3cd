''' <summary>
''' Edits a rule held as pipe-separated {{ }} segments, where each segment but the last is an
''' if-condition and the last is the final expression. Parsing fills the condition box and nests a
''' child editor seeded with the remaining segments, or fills the expression box for a single
''' segment. ToString rebuilds that format recursively, and setting ExpressionType brings the
''' matching panel forward.
''' </summary>
Public Class ucValidationType
	Private _CurrentValidationText As String
	Private _expressionType As ExpressionType = ExpressionType.Expression
	Public Sub New(ByVal validationText As String)
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		CurrentValidationText = validationText
		SetupDisplay()
		' Add any initialization after the InitializeComponent() call.
	End Sub

	Private Sub SetupDisplay()
		Me.ExpressionType = ExpressionType.Expression
		ParseValidationText()
	End Sub
	Private Sub ShowPanels()
		If Me.ExpressionType = ExpressionType.Expression Then
			pnlExpression.BringToFront()
			pnlIfThen.SendToBack()
		Else
			pnlExpression.SendToBack()
			pnlIfThen.BringToFront()
			' A blank child is created only when none exists, so switching modes keeps an existing
			' child and its text.
			If pnlIfThenControl.Controls.Count = 0 Then
				Dim u As New ucValidationType(String.Empty)
				u.Dock = DockStyle.Fill
				pnlIfThenControl.Controls.Add(u)
			End If

		End If
	End Sub

	Private Property CurrentValidationText As String
		Get
			Return _CurrentValidationText
		End Get
		Set(ByVal value As String)
			_CurrentValidationText = value
		End Set
	End Property
	Public Property ExpressionType As ExpressionType
		Get
			Return _expressionType
		End Get
		Set(ByVal value As ExpressionType)
			_expressionType = value
			ShowPanels()
		End Set
	End Property
	Private Sub ParseValidationText()
		Dim vt As String = CurrentValidationText.Trim
		Dim uc As ucValidationType = Nothing

		If vt.Length > 0 Then
			' Empty segments are dropped, so "{{a}}||{{b}}" gives two parts.
			Dim parts As List(Of String) = vt.Split("|".ToCharArray, StringSplitOptions.RemoveEmptyEntries).ToList

			If parts.Count > 1 Then
				'setup if-then
				radIfThen.Checked = True

				' For "{{a}}|{{b}}|{{c}}" the box gets "a" and the child is seeded "{{b}}|{{c}}",
				' which nests again as condition "b" with expression "c".
				txtIfThenCondition.Text = parts(0).Replace("{{", "").Replace("}}", "")
				parts.RemoveAt(0)
				Dim seed As String = String.Join("|", parts.ToArray)
				uc = New ucValidationType(seed)
				uc.Dock = DockStyle.Fill
				pnlIfThenControl.Controls.Add(uc)
				' The child is added before the mode is set, so ShowPanels finds it and adds no
				' blank one.
				Me.ExpressionType = Windows.ExpressionType.If_Then
			Else
				'must be expression
				radExpression.Checked = True
				Me.ExpressionType = Windows.ExpressionType.Expression
				txtFinalExpression.Text = parts(0).Replace("{{", "").Replace("}}", "")
			End If
		End If
	End Sub


	Public Overrides Function ToString() As String
		Dim value As String = String.Empty
		If Me.ExpressionType = Windows.ExpressionType.If_Then Then
			' Recurses into the child editor, which ShowPanels ensures exists in if-then mode.
			value = String.Format("{0}{1}{2}|{3}", "{{", txtIfThenCondition.Text, "}}", CType(pnlIfThenControl.Controls(0), ucValidationType).ToString)
		Else
			value = String.Format("{0}{1}{2}", "{{", txtFinalExpression.Text, "}}")
		End If
		Return value
	End Function

	Private Sub radExpression_Click(sender As System.Object, e As System.EventArgs) Handles radExpression.Click
		Me.ExpressionType = Windows.ExpressionType.Expression
		radExpression.Checked = True
		radIfThen.Checked = False
	End Sub

	Private Sub radIfThen_Click(sender As System.Object, e As System.EventArgs) Handles radIfThen.Click
		Me.ExpressionType = Windows.ExpressionType.If_Then
		radIfThen.Checked = True
		radExpression.Checked = False
	End Sub
End Class
