Imports System.Xml.Serialization

''' <summary>
''' This Delegate must return the true if the passed value find value should be put in an editable 
''' combo box that drops down to a custom search.
''' </summary>
''' <param name="lookupGroup"></param>
''' <returns></returns>
Public Delegate Function IsCourtTypeLookupGroup(ByVal lookupGroup As String) As Boolean
