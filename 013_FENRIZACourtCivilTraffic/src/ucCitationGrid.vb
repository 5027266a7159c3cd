Partial Class ucCitationGrid
    Implements FENRIZA.Court.Business.ICitationControl

End Class
