' Contract for sinks that receive TraceEvent records, one call per event.
Option Strict On
Option Explicit On

Public Interface ITraceLogWriter
    Sub WriteEvent(ByVal data As TraceEvent)
End Interface
