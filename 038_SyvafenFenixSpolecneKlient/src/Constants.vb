''' <summary>
''' Holds the client's shared string constants, mostly Czech user-facing texts for login failures,
''' password reset and expiry, lockouts, licence keys, ODBC settings and connection errors. Texts
''' with {0} or {1} placeholders are templates meant to be filled by String.Format at the call site.
''' Several texts join words with a no-break space so a dialog cannot wrap between them.
''' </summary>
Friend Class Constants

  ''' <summary>
  ''' ChrW(160) is the Unicode no-break space; concatenating it before "!" or after short words like
  ''' "k" and "o" keeps them on the same line when a dialog wraps text.
  ''' </summary>
  Friend Const NBSP As String = ChrW(160)

  Friend Const DataConnectorNotConnectedExceptionMessage As String = "Not connected."

#Region "Texty chybových hlášek (formulář pro přihlášení)"

  Friend Const AdminContactPrompt As String = "Kontaktujte administrátora" & Constants.NBSP & "!"

  Friend Const AuthenticationErrorCaption As String = "Chyba ověření uživatele"
  Friend Const PasswordResetCaption As String = "Reset uživatelského hesla"
  Friend Const PasswordExpiredCaption As String = "Platnost hesla vypršela"

  ' Hlašení, pokud nelze najít poţadovanou "property".
  Friend Const PropertyNotSetExceptionText As String = "Property ""{0}"" není nastavena."

  Friend Const ErrorMessageOneShotPasswordQ As String = "Pro přihlášení jednorázovým heslem je nutno použít přihlašovací dialog" & Constants.NBSP & "!"
  ''' <summary>
  ''' The wrong-password and wrong-user texts are identical, so the user sees the same message
  ''' whichever part failed.
  ''' </summary>
  Friend Const ErrorMessageWrongPassword As String = "Byla zadána neplatná kombinace uživatelského jména a hesla."
  Friend Const ErrorMessageWrongUser As String = "Byla zadána neplatná kombinace uživatelského jména a hesla."
  ''' <summary>
  ''' vbNewLine splits the text into two lines: the lockout notice, then the instruction to contact
  ''' the administrator.
  ''' </summary>
  Friend Const ErrorMessagePasswordBlockStart As String = "Byl překročen maximální povolený počet pokusů o" & Constants.NBSP & "přihlášení" & Constants.NBSP & "!" & vbNewLine &
                                                          "Přístup do databáze byl pro aktuálního uživatele zablokován. Kontaktujte administrátora" & Constants.NBSP & "!"
  Friend Const ErrorMessageResetedPassword As String = "Platnost vašeho uživatelského hesla byla ukončena" & Constants.NBSP & "!"
  ''' <summary>
  ''' Each Q-suffixed constant is a shorter text paired with a fuller message of the same name.
  ''' </summary>
  Friend Const ErrorMessageResetedPasswordQ As String = "Platnost uživatelského hesla byla ukončena" & Constants.NBSP & "!"
  Friend Const ErrorMessageNoPasswordEmailParams As String = "Nejsou k" & Constants.NBSP & "dispozici parametry pro e-mail, nelze poslat jednorázové heslo pro přihlášení. Kontaktujte administrátora" & Constants.NBSP & "!"
  ''' <summary>
  ''' {0} is inserted directly before "uživatelského" with no separator, so any value passed in must
  ''' carry its own trailing space.
  ''' </summary>
  Friend Const ErrorMessageExpiredPassword As String = "Platnost vašeho {0}uživatelského hesla již vypršela" & Constants.NBSP & "!"
  Friend Const ErrorMessageExpiredPasswordQ As String = "Platnost uživatelského hesla vypršela" & Constants.NBSP & "!"
  Friend Const ErrorMessagePasswordErrorState As String = "Přihlašování bylo zablokováno z důvodu chyby nebo nejsou k" & Constants.NBSP & "dispozici potřebné údaje pro dokončení procesu přihlašování" & Constants.NBSP & "!"
  Friend Const ErrorMessagePasswordErrorStateQ As String = "Chyba připojení. Kontaktujte administrátora" & Constants.NBSP & "!"
  Friend Const ErrorMessageOneShotPasswordErrorState As String = "Byl překročen povolený počet pokusů o" & Constants.NBSP & "přihlášení jednorázovým heslem" & Constants.NBSP & "!" & vbNewLine &
                                                                 "Přístup do databáze byl pro aktuálního uživatele zablokován. Kontaktujte administrátora" & Constants.NBSP & "!"
  ''' <summary>
  ''' {0} receives the moment when access is released again.
  ''' </summary>
  Friend Const ErrorMessagePasswordTemporarilyBlocked As String = "Přístup k databázi je dočasně zablokován z důvodu překročení povoleného počtu neplatných pokusů o" & Constants.NBSP & "přihlášení. Přístup bude uvolněn v: {0}"
  Friend Const ErrorMessagePasswordTemporarilyBlockedQ As String = "Připojení je dočasně nepřístupné" & Constants.NBSP & "!"
  ''' <summary>
  ''' {0} receives the number of minutes the access will stay blocked.
  ''' </summary>
  Friend Const ErrorMessagePasswordTemporarilyBlockStart As String = "Byl překročen povolený počet pokusů o" & Constants.NBSP & "přihlášení" & Constants.NBSP & "!" & vbNewLine &
                                                                     "Přístup do databáze bude nyní na {0} minut zablokován" & Constants.NBSP & "!"
  Friend Const InfoMessageNewOneShotPassword As String = "Na e-mailovou adresu dle vašeho nastavení bude zasláno jednorázové heslo s časově omezenou platností. Po přihlášení musíte heslo změnit" & Constants.NBSP & "!"

  Friend Const LicenseKeyIsWrongWarning As String = "Licenční číslo není platné"
  Friend Const LicenseKeyNameMustNotBeBlank As String = "Nevyplněný název klíče"

#End Region
  Friend Const OdbcSettingsReaderValidationException As String = "Nedostatečné informace ve zdroji dat ODBC ""{0}""."

  ''' <summary>
  ''' {0} takes the connection error and {1} the connection parameters; the two vbNewLine calls
  ''' leave a blank line between them.
  ''' </summary>
  Friend Const SpojeniDbTryPripojitErrorDialogMessage As String = "Chyba připojení: {0}" &
      vbNewLine &
      vbNewLine &
      "Parametry: {1}"

  Friend Const QuietConnectionArgumentsArgumentExceptionMessage As String = "Detekován malý počet parametrů."

  Friend Const StringToHexaConvertorHexaToTextException = "Délka není násobkem délky kódu jednoho znaku."

  ''' <summary>
  ''' Placeholder order differs from text order: {1} is the unexpected value, shown first, and {0}
  ''' is the name it belongs to.
  ''' </summary>
  Friend Const UnexpectedValueExceptionMessage As String = "Neočekávaná hodnota ""{1}"" pro ""{0}""."
  Friend Const UnexpectedValueExceptionGenericMessage As String = "Neočekávaná hodnota."


  Friend Const WrongLinceseKeyBuildPassword = "Neplatné heslo pro vytvoření klíče."

  ''' <summary>
  ''' The class holds only constants, so an instance created through this constructor carries no
  ''' state.
  ''' </summary>
  Public Sub New()
  End Sub

End Class
