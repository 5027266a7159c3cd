''' <summary>
''' A search-criterion control that asks a yes/no question with a checkbox and exposes it through
''' SearchItemInterface. The question text is stored directly in the label. The value is passed as a
''' string: reading it gives the checkbox state as "True" or "False", and writing it converts the
''' string back through CBoolFromObj. The field name and DbType, which defaults to AnsiString, are
''' only stored and do not change the control.
''' </summary>
Public Class ucSearchItemBoolean
    Inherits System.Windows.Forms.UserControl
    Implements SearchItemInterface

    Public Property ParamQuestion() As String Implements SearchItemInterface.ParamQuestion
        Get
            Return Me.lblQuestion.Text
        End Get
        Set(ByVal value As String)
            Me.lblQuestion.Text = value
        End Set
    End Property

    Public Property ParamValue() As String Implements SearchItemInterface.ParamValue
        Get
            Return chkValue.Checked.ToString
        End Get
        Set(ByVal value As String)
            chkValue.Checked = FENRIZALib.Conversion.CBoolFromObj(value)
        End Set
    End Property

    Private _ParamFieldName As String = String.Empty
    Public Property ParamFieldName() As String Implements SearchItemInterface.ParamFieldName
        Get
            Return _ParamFieldName
        End Get
        Set(ByVal value As String)
            _ParamFieldName = value
        End Set
    End Property

    Private _ParamFieldType As System.Data.DbType = DbType.AnsiString
    Public Property ParamFieldType() As System.Data.DbType Implements SearchItemInterface.ParamFieldType
        Get
            Return _ParamFieldType
        End Get
        Set(ByVal value As System.Data.DbType)
            _ParamFieldType = value
        End Set
    End Property
End Class
