' Declares the UzivatelFenixList class, which has no members.
Imports System.Data.OleDb

Public Class UzivatelFenixList
End Class
