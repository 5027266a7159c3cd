' Holds process-wide state that the other classes read through this module: the court business
' globals and the database handle. It also checks whether any citation in a batch has reached case
' creation.
Imports CitationScanTransmitter.Core

Imports FENRIZA.Shared
Imports FENRIZA.SharedRemoting


Public Module CSTModule

    Private _Globals As FENRIZA.Court.Business.cGlobal
    Public Property Globals() As FENRIZA.Court.Business.cGlobal
        Get
            Return _Globals
        End Get
        Set(value As FENRIZA.Court.Business.cGlobal)
            _Globals = value
        End Set
    End Property

    ''' <summary>
    ''' The data-access classes build their connections from this handle. It must be assigned before
    ''' any of them is called, or they fail on a null reference.
    ''' </summary>
    Private _Database As FENRIZA.SharedRemoting.FENRIZADataBase
    Public Property Database() As FENRIZA.SharedRemoting.FENRIZADataBase
        Get
            Return _Database
        End Get
        Set(value As FENRIZA.SharedRemoting.FENRIZADataBase)
            _Database = value
        End Set
    End Property

    Public Function CasesCreated(ByVal batch As cBatch) As Boolean
        '' Any citation has anythign other than nothing or pending then one has been sent over
        For Each c In batch.Citations
            ' A null case number counts as empty. Trim and ToLower make " Pending " equal
            ' "pending". A batch whose numbers are all empty or pending returns False, and one
            ' real case number returns True.
            Dim s As String = If(c.CaseNumber, "").Trim.ToLower
            If s <> "" AndAlso s <> "pending" Then Return True
        Next
        Return False
    End Function
End Module
