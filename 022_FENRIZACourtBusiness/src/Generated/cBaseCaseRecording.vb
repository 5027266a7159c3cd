' Generated layer of the court's business objects: the columns of tblCaseRecording as properties.
' The business rules of cCaseRecording, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The key alias sits alongside four overridable column properties. Each of those reaches its
    ''' value by column name through GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblCaseRecording")>
    Public Class cBaseCaseRecording
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item. The Shared GlobalClass changes only when pGlobals is
        ''' not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Writes go straight to the base ID, so CaseRecordingID and ID can't disagree.
        ''' </summary>
        Public Property CaseRecordingID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InstrumentNumber As String
            Get
                Return CStrFromObj(GetValue("InstrumentNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("InstrumentNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property RecordingDate As Date
            Get
                Return CDateFromObj(GetValue("RecordingDate"))
            End Get
            Set(ByVal value As Date)
                ' A recording date of Date.MinValue is stored as Nothing. CObj boxes real dates so
                ' the If expression stays typed as Object. Without it, Nothing would be converted
                ' back to a Date.
                SetValue("RecordingDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' This Boolean flag is stored directly; both True and False are written as values, never
        ''' as Nothing.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property ReRecorded As Boolean
            Get
                Return CBoolFromObj(GetValue("ReRecorded"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ReRecorded", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RecordDocumentType As String
            Get
                Return CStrFromObj(GetValue("RecordDocumentType"))
            End Get
            Set(ByVal value As String)
                SetValue("RecordDocumentType", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseRecording
        Inherits cBaseCaseRecording

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to the base class; cCaseRecording adds no state of its own here.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
