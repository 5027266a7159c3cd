Imports System.Reflection

Partial Class FENRIZABaseSingleUC
	Inherits FENRIZAUserControl

	Protected Overloads Overrides Sub Dispose( ByVal disposing As Boolean )
		Try
			If _PropertySetters IsNot Nothing Then
				_PropertySetters.Clear()
				_PropertySetters = Nothing
			End If


			Dim pForm As FENRIZAForm = FindParentFENRIZAForm()
			If pForm IsNot Nothing Then
                   RemoveHandler pForm.KeyDown, AddressOf DoParentKeyDown
                   RemoveHandler pForm.ReadOnlyChanged, AddressOf HandleReadOnlyChange
               End If
			pForm = Nothing

			Dim fiFields() As FieldInfo = Me.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
			For Each fiField As FieldInfo In fiFields
				If fiField.FieldType Is GetType(FENRIZAClassAssigner) Then
					If fiField.GetValue(Me) IsNot Nothing Then
						DirectCast(fiField.GetValue(Me), FENRIZAClassAssigner).RemoveEventHandlers(Me)
						Exit For
					End If
				End If
			Next

			If _ClassObject IsNot Nothing Then _ClassObject = Nothing

			If components IsNot Nothing Then components.Dispose()
		Catch ex As Exception
		Finally
			Try
				MyBase.Dispose(disposing)
			Catch ex As System.NullReferenceException
			End Try
		End Try
	End Sub

	Protected Friend WithEvents BaseTooltip As ToolTip
	Private components As System.ComponentModel.IContainer

	Private Sub InitializeComponent()
		Me.SuspendLayout()
		Me.components = New System.ComponentModel.Container()
		Me.BaseTooltip = New System.Windows.Forms.ToolTip( Me.components )
		Me.ResumeLayout( False )

	End Sub

End Class
