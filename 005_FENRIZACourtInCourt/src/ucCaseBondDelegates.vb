' The delegate types of ucCaseBond's events, which the control declares and raises but the
' first commit did not hold; their signatures are those of its RaiseEvent calls and of
' frmMain's handlers (HandleShowAddPostBondEvent and the rest).
Partial Public Class ucCaseBond

    Public Delegate Sub ShowAddCaseEventEventHandler(ByVal currentCase As Business.cCase, ByVal caseBond As Business.cCaseBond)
    Public Delegate Sub PayEstreatureEventHandler(ByVal caseBond As Business.cCaseBond)
    Public Delegate Sub ReleaseBondEventHandler(ByVal caseBond As Business.cCaseBond, ByVal bondAction As Business.cBondAction)
    Public Delegate Sub MotionBondEventEventHandler(ByVal caseBond As Business.cCaseBond)
    Public Delegate Sub SelectReleaseEventHandler(ByRef actionTaken As Business.cCaseBondActionTaken, ByVal caseBond As Business.cCaseBond)
    Public Delegate Sub OverrideEventHandler(ByRef ext As Boolean, ByVal item As FENRIZA.SharedRemoting.FENRIZABaseClassItem, ByVal str As String)

End Class
