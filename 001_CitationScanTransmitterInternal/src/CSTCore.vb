Namespace Global.FENRIZA.CST.Core

    ''' <summary>
    ''' The program's globals under the name that the e-citation grid reads them by.
    ''' </summary>
    Public Module CSTGlobal
        Public ReadOnly Property Globals() As FENRIZA.Court.Business.cGlobal
            Get
                Return CitationScanTransmitterInternal.CSTGlobal.Globals
            End Get
        End Property
    End Module

End Namespace
