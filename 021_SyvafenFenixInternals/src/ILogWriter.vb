' Contract for sinks that receive a message tagged with an event log entry type.
Option Strict On
Option Explicit On

Public Interface ILogWriter
    Sub WriteMessage(ByVal message As String, ByVal eventType As Diagnostics.EventLogEntryType)
End Interface
