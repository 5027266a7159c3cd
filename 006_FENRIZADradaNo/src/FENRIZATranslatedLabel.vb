Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports System.Windows.Forms

''' <summary>
''' Label that allows a lookup/code collection to populate a description from another value.
''' </summary>
''' <remarks></remarks>
<Description("Label that allows a lookup/code collection to populate a description from another value."), _
ToolboxBitmap(GetType(FENRIZATranslatedLabel), "FENRIZATranslatedLabel.bmp")> _
Partial Public MustInherit Class FENRIZATranslatedLabel
    Inherits Windows.Forms.Label
    Implements IPTGDisplayFieldSupport

    ''' <summary>
    ''' Protected because the class is MustInherit. Subclasses supply the display class and the
    ''' lookup field.
    ''' </summary>
    Protected Sub New()
    End Sub

    Private _ListFilter As New FENRIZAFilterValue 'allowing me to pass in a filter if I need/want to
    ''' <summary>
    ''' Filter Settings for the list, if applicable
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Filter Settings for the list, if applicable"), _
    Category("FENRIZA Label"), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FENRIZAFilter() As FENRIZAFilterValue 'allowing me to pass in a filter if I need/want to    
        Get
            ' Read-only, so the designer serializes the filter's contents into the existing
            ' instance instead of replacing it. The filter is passed with every lookup in
            ' DoConversion.
            Return _ListFilter
        End Get
    End Property

    Private _Value As Object = Nothing
    ''' <summary>
    ''' Value to actually set, it will translate to the proper display text
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Value to actually set, it will translate to the proper display text"), _
    Category("FENRIZA Label")> _
    Public Property Value() As Object ' overrides me.text basically
        Get
            Return _Value
        End Get
        Set(ByVal value As Object)
            _Value = value
            ' Text is translated only when there is no Site. On a design surface the value is
            ' stored but no lookup runs.
            If Me.Site Is Nothing Then
                Me.Text = DoConversion()
            End If
        End Set
    End Property

    Private _FENRIZAValueMember As String

    Private _DisplayField As String

    Private _DisplayClass As String = String.Empty

    Private _InvalidItemText As String = ""
    ''' <summary>
    ''' Text to display if invalid
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Text to display if invalid"), _
    Category("FENRIZA Label"), _
    DefaultValue("")> _
    Public Property InvalidItemText() As String
        Get
            Return _InvalidItemText
        End Get
        Set(ByVal value As String)
            _InvalidItemText = value
        End Set
    End Property

    Public MustOverride Property FENRIZADisplayClass() As String Implements IPTGDisplayFieldSupport.FENRIZADisplayClass

    Public MustOverride Property FENRIZAValueMember() As String Implements IPTGDisplayFieldSupport.FENRIZALookupValueField

    Public Property FENRIZADisplayField() As String
        Get
            Return _DisplayField
        End Get
        Set(ByVal value As String)
            _DisplayField = value
        End Set
    End Property

    ''' <summary>
    ''' Returns "" when there is no collection or no lookup field name, and InvalidItemText when
    ''' nothing matches Value. Otherwise it returns the display field of the matching item.
    ''' </summary>
    Public Function DoConversion() As String
        Dim coll As IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
        If coll IsNot Nothing AndAlso Me.FENRIZAValueMember IsNot Nothing Then
            Dim itm As FENRIZABaseClassItem = coll.GetItemByFieldValue(Me.FENRIZAValueMember, Me.Value, Me.FENRIZAFilter)
            If itm Is Nothing Then
                Return Me.InvalidItemText
            Else
                Return itm.FieldByName(Me.FENRIZADisplayField)
            End If
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Does it's best to determine (from the form it's loaded on) what the valuemember it's assigned to.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFENRIZAValueMemberName() As String
        ' Returns "" when there is no FENRIZABaseSingleUC ancestor or it holds no class info
        ' for this label.
        Dim oUCParent As FENRIZABaseSingleUC = Me.ParentUCSingleItem()
        If oUCParent IsNot Nothing Then
            Dim clInfo As FENRIZAClassAssigner.FENRIZAClassInfo = oUCParent.GetClassInfoForControl(Me)
            If clInfo IsNot Nothing Then
                Return clInfo.FieldName
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Finds the first parent UC of the main form (FENRIZABaseForm.ParentUCSingleItem)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ParentUCSingleItem() As FENRIZABaseSingleUC
        ' Walks up from the immediate parent, so the nearest matching ancestor wins.
        Dim pa As Control = Me.Parent
        While pa IsNot Nothing
            If TypeOf (pa) Is FENRIZABaseSingleUC Then
                Return DirectCast(pa, FENRIZABaseSingleUC)
            End If
            pa = pa.Parent
        End While
        Return Nothing

    End Function


    Protected _DisplayClassObject As FENRIZA.SharedRemoting.IPTGBaseClassCollection = Nothing

    ''' <summary>
    ''' Retrieves the display class by name from the central collection factory.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetFENRIZADisplayClassObject() As FENRIZA.SharedRemoting.IPTGBaseClassCollection


    ''' <summary>
    ''' Need to clear our cached objects so that we don't
    ''' cause unseen memory leaks
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FENRIZATranslatedLabel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Drops the cached collection reference so a disposed label no longer holds it.
        _DisplayClassObject = Nothing
    End Sub


End Class
