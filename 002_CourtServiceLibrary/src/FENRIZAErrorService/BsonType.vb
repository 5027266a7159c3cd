' Defines the kinds of BSON value used in data contracts exchanged with the error service, under
' the MongoDB.Bson contract namespace. Each member carries EnumMember with no Value, so
' DataContractSerializer writes the member's name on the wire, not its number.
Namespace FENRIZAErrorService
    
    ''' <summary>
    ''' DataContractSerializer writes members by name, so the names and this contract name and
    ''' namespace must match the service's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BsonType", [Namespace]:="http://schemas.datacontract.org/2004/07/MongoDB.Bson")>  _
    Public Enum BsonType
        
        ''' <summary>
        ''' Since 0 is every enum's default, a field of this type that is never assigned serializes
        ''' as EndOfDocument.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        EndOfDocument = 0
        
        ''' <summary>
        ''' The brackets only escape VB keywords; the serialized name stays Double, and the same
        ''' holds for String and Boolean below.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        [Double] = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        [String] = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Document = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Array = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Binary = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Undefined = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ObjectId = 7
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        [Boolean] = 8
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        DateTime = 9
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Null = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        RegularExpression = 11
        
        ''' <summary>
        ''' No member holds 12, so a BsonType cast from 12 has no name, and DataContractSerializer
        ''' cannot write it.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        JavaScript = 13
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Symbol = 14
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        JavaScriptWithScope = 15
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Int32 = 16
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Timestamp = 17
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Int64 = 18
        
        ''' <summary>
        ''' These are the BSON type codes; MinKey is 255 and MaxKey is 127.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        MinKey = 255
        
        ''' <summary>
        ''' Every member has an explicit number, so MaxKey keeps 127 even though it is declared
        ''' after MinKey.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        MaxKey = 127
    End Enum
    
End Namespace
