Option Strict On
Option Explicit On

''' <summary>
''' Holds one writer shared by the whole process. It is Nothing until assigned.
''' </summary>
Public Module ErrorLogWriterModule


    ''' <summary>
    ''' Obsahuje vlastny error log writer, ktory sa ma pouzit namiesto @AddErrorToEventLog.
    ''' </summary>
    Public mCustomErrorLogWriter As ILogWriter


End Module
