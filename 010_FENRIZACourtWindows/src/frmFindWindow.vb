' Declares the find window form class, defining no members or handlers here.
Imports FENRIZA.CourtDataLayer

Public Class frmFindWindow


End Class
