''' <summary>
''' cVal carries one validation entry and prints as "count--type level"; Expression pairs a
''' condition string with an expression string.
''' </summary>
Public Class cVal
	Public Property Level As String
	Public Property Type As String
	Public Property Message As String
	Public Property Text As String
	Public Property Count As Integer
	Public Property Tag As Object
	Overrides Function ToString() As String
		Return String.Format("{0}--{1} {2}", Me.Count, Me.Type, Me.Level)
	End Function

End Class
Public Class Expression
	Public Property IfCondition As String
	Public Property Expression As String
End Class
