Module ErrorLogWriterModule
  ''' <summary>
  ''' Shared by all ErrorLogWriter instances. Nothing means no custom log.
  ''' </summary>
  Friend mCustomErrorLogWriter As ILogWriter 'zpetnovazebni log - chybove hlaseni v praci se zapisuji i do tohoto logu
End Module
