''' <summary>
''' What a feed item asks of the stored copy: add it, update it (when newer) or delete it. In the root
''' namespace, so the feed's Item (Sylania.InfoChannel) and the persistor (Fenix.InfoChannel) both find it.
''' </summary>
Public Enum action
    add
    update
    delete
End Enum
