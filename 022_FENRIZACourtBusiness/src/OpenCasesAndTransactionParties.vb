Namespace FENRIZA.Court.Business

    Partial Public Class cCase

        ''' <summary>The party the cashier takes a payment on the case from by default: the first defendant.</summary>
        Public ReadOnly Property DefaultTransactionParty As cCaseParty
            Get
                Return FirstDefendant
            End Get
        End Property

        ''' <summary>The party a payment on the case is made on behalf of by default: the first defendant.</summary>
        Public ReadOnly Property DefaultTransactionOnBehalfOfParty As cCaseParty
            Get
                Return FirstDefendant
            End Get
        End Property

    End Class

    Partial Public Class cPartyJudges

        ''' <summary>An empty judge list on that database.</summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            Me.New()
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

    End Class

    Partial Public Class cGlobal

        ''' <summary>The open cases by case ID; Contains asks for a case ID.</summary>
        Public Class OpenCaseDictionary
            Inherits Dictionary(Of Integer, OpenCaseInfo)

            Public Overloads Function Contains(ByVal pCaseID As Integer) As Boolean
                Return ContainsKey(pCaseID)
            End Function
        End Class

        ''' <summary>Opens the case of that number as OpenGlobalCase(ID) does; Nothing when there is none.</summary>
        Public Function OpenGlobalCase(ByVal pCaseNumber As String) As cCase
            Dim lCaseID As Integer = cCase.CaseIDByCaseNumber(pCaseNumber, Database)
            Return If(lCaseID > 0, OpenGlobalCase(lCaseID), Nothing)
        End Function

        ''' <summary>Shares a case object that is already loaded (a new case once saved): the open one of its ID, else this one.</summary>
        Public Function OpenGlobalCase(ByVal pCase As cCase) As cCase
            Dim lInfo As OpenCaseInfo = Nothing
            If OpenCases.TryGetValue(pCase.CaseID, lInfo) Then
                lInfo.ReferenceCount += 1
                Return lInfo.CaseObject
            End If
            OpenCases(pCase.CaseID) = New OpenCaseInfo With {.CaseObject = pCase, .ReferenceCount = 1}
            RaiseEvent OpenCasesChanged(Me, EventArgs.Empty)
            Return pCase
        End Function

    End Class

End Namespace
