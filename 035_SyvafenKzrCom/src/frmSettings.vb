''' <summary>
''' Declares an empty internal settings form class with no members.
''' </summary>
Friend Class frmSettings

End Class
