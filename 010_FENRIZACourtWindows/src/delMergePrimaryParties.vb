''' <summary>
''' Delegate signature for merging one cParty into another, taking progress start, increment and
''' message callbacks, two Integer IDs and a connection String, and returning a String.
''' </summary>
Public Delegate Function delMergePrimaryParties(ByVal fromParty As FENRIZA.Court.Business.cParty, ByVal ToParty As FENRIZA.Court.Business.cParty, ByVal delStart As FENRIZA.Court.Business.StartProgress, ByVal delInc As FENRIZA.Court.Business.Increment, ByVal delChange As FENRIZA.Court.Business.ChangeMessage, ByVal loggedinid As Integer, ByVal historyid As Integer, ByVal connection As String) As String
