''' <summary>
''' Empty public class with no members or behavior of its own.
''' </summary>
Public Class LookupTextComboBox

End Class
