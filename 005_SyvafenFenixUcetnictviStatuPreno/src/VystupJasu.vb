' Builds fixed-width text records from a unit's report rows, account states and budget changes,
' and appends them to one data file per unit named after its eight-digit ICO. It also keeps a
' printable copy of every written line, with headers and form feeds, in an in-memory array. The
' state is driven in a fixed order: output directory, then Rok, then Obdobi; then, for each unit,
' MajitelRUV is assigned, and TypVykazu is set followed by VystoupitVykaz once per report.
' Assigning Nothing to MajitelRUV closes the unit and lists its ICO in jasuparm.fil, and Dokoncit
' closes that parameter file. Each record starts as a space-padded string, and Mid statements
' overwrite fixed 1-based character positions in it.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

''' <summary>
''' One instance carries state across units and reports: the open file numbers, the first-time
''' flags, the print buffer and the ICO values already listed in the parameter file. That state is
''' kept from the first unit until Dokoncit.
''' </summary>
Public Class VystupJasu

    ''' <summary>
    ''' Prefix for the method name shown in error message boxes, for example
    ''' "VystupJASU.zapsatDoSouboru - chyba: ...".
    ''' </summary>
    Private className As String = "VystupJASU"

    ''' <summary>
    ''' Day and month (DDMM) of the last day of the processed period. The Obdobi setter fills it,
    ''' and record positions 17-20 take it for period-end values.
    ''' </summary>
    Private _PosledniDen As String = ""
    Private _AdresarProVystup As String = ""
    ''' <summary>
    ''' Full path of the parameter file. It is rebuilt whenever the output directory changes, so it
    ''' always sits in the same directory as the data files.
    ''' </summary>
    Private _SouborJasuParmFil As String
    Private _CisloDavky As Integer
    ''' <summary>
    ''' True once the current unit has had at least one record written. Only then does closing the
    ''' unit (MajitelRUV = Nothing) add its ICO to the parameter file.
    ''' </summary>
    Private _Vykaz As Boolean
    ''' <summary>
    ''' True until the parameter file has been opened. The first unit that gets listed opens it for
    ''' Output, which truncates any earlier content; later units append through the same open file
    ''' number.
    ''' </summary>
    Private _PrvniICO As Boolean
    ''' <summary>
    ''' False after the first unit that produced records has been closed. The TypVykazu setter
    ''' checks it so that later units get a page break in the printout.
    ''' </summary>
    Private _PrvniICOTisk As Boolean
    ''' <summary>
    ''' True from the moment a unit is assigned until its first record is written. zapsatDoSouboru
    ''' uses it to open that unit's data file lazily, so a unit without any record creates no file.
    ''' </summary>
    Private _PrvniVykaz As Boolean
    ''' <summary>
    ''' File number of the current unit's data file. It stays open across all report types of that
    ''' unit and is closed in zapsatDoJASUPARM.
    ''' </summary>
    Private _File As Integer
    ''' <summary>
    ''' File number of jasuparm.fil. It is opened once and closed only in Dokoncit.
    ''' </summary>
    Private _FileParm As Integer
    Private _PocetVystoupenychVykazu As Long
    ''' <summary>
    ''' ICO values already written to the parameter file, so a unit that is closed more than once is
    ''' listed only once.
    ''' </summary>
    Private _VystoupenaICa As New List(Of String)
    ''' <summary>
    ''' Paths of files opened for writing. VystoupitVykaz clears the list at its start, so it holds
    ''' only what was touched since the latest call.
    ''' </summary>
    Private _VystoupeneSoubory As New List(Of String)
    Private _Rok As Short
    Private _Obdobi As Short
    Private _MajitelRUV As UcetniJednotka
    Private _TypVykazu As TypVykazu
    Private _TypVystupu As String = "FILE"
    ''' <summary>
    ''' Index of the next free slot in mTisk; it is also the number of print lines stored so far.
    ''' </summary>
    Private mTRadek As Integer = 0
    Private mTisk() As String
    ''' <summary>
    ''' Thirteen zeros used as padding. Right(mNuly &amp; x, n) left-pads a number to n digits, for
    ''' example Right(mNuly &amp; 45, 3) = "045", and a value with more than n digits keeps only its
    ''' last n.
    ''' </summary>
    Private mNuly As String = StrDup(13, "0")

    Public Sub New()
        _PocetVystoupenychVykazu = 0
        _CisloDavky = 1
        ' Makes the directory end with a backslash so the file name can be appended directly. The
        ' AdresarProVystup setter repeats this and recomputes the parameter file path for the real
        ' directory.
        If Right(_AdresarProVystup, 1) <> "\" Then _AdresarProVystup = _AdresarProVystup & "\"
        _SouborJasuParmFil = _AdresarProVystup & "jasuparm.fil"
        _PrvniICO = True
        _PrvniICOTisk = True
        _Vykaz = False
    End Sub

    Public Property AdresarProVystup() As String
        Get
            Return _AdresarProVystup
        End Get
        Set(ByVal value As String)
            ' The trailing backslash is added only when it is missing, so "C:\out" and "C:\out\"
            ' give the same paths.
            _AdresarProVystup = value
            If Right(_AdresarProVystup, 1) <> "\" Then _AdresarProVystup = _AdresarProVystup & "\"
            _SouborJasuParmFil = _AdresarProVystup & "jasuparm.fil"
        End Set
    End Property

    Public Property TypVystupu() As String
        Get
            Return _TypVystupu
        End Get
        Set(ByVal value As String)
            _TypVystupu = value
        End Set
    End Property

    Public Property Rok() As Short
        Get
            Return _Rok
        End Get
        Set(ByVal value As Short)
            _Rok = value
        End Set
    End Property

    ''' <summary>
    ''' The setter reads _Rok, so Rok must be assigned before Obdobi, or _PosledniDen is computed
    ''' for the wrong year.
    ''' </summary>
    Public Property Obdobi() As Short
        Get
            Return _Obdobi
        End Get
        Set(ByVal value As Short)
            ' Period 13 is treated as December; afterwards the first day of the following month is
            ' built.
            _Obdobi = IIf(value = 13, 12, value)
            Dim dr As Integer
            Dim ro As Integer
            If _Obdobi = 12 Then
                dr = _Rok + 1
                ro = 1
            Else
                dr = _Rok
                ro = _Obdobi + 1
            End If
            ' The string is converted implicitly to a Date under the current culture's date
            ' format. For example, Rok 2020 and Obdobi 2 give "01.3.2020"; one day earlier is
            ' 29.02.2020, so _PosledniDen becomes "2902". Obdobi 13 or 12 gives 01.1 of the next
            ' year, hence "3112".
            Dim dvp As Date = "01." & ro & "." & dr
            dvp = DateAdd("d", -1, dvp)
            ' Only the first four characters, day and month, are kept; the year is not part of the
            ' record field.
            _PosledniDen = Left(Format(dvp, "ddMMyyyy"), 4)
        End Set
    End Property

    Public Property MajitelRUV() As UcetniJednotka
        Get
            Return _MajitelRUV
        End Get
        Set(ByVal value As UcetniJednotka)
            ' Assigning Nothing closes the current unit. If it produced records, its ICO is
            ' written to jasuparm.fil, and a failure is reported to the user but does not stop the
            ' run.
            If value Is Nothing Then
                If _Vykaz Then
                    ' _MajitelRUV still holds the unit being closed here, because the assignment
                    ' of Nothing at the end of the setter happens after this call.
                    ' zapsatDoJASUPARM depends on that order when it reads the ICO.
                    If zapsatDoJASUPARM() = False Then
                        MsgBox("Nepodařilo se zapsat do JASUPARM.FIL !" & vbNewLine & "Případné soubory ve tvaru JASÚ neodpovídají skutečným datům.", MsgBoxStyle.Exclamation)
                    End If
                    ' From now on, every new report type of a later unit whose file is not yet
                    ' open starts with a form feed in the printout.
                    _PrvniICOTisk = False
                End If
            Else
                ' A new unit starts with no written records and no open data file; the next
                ' zapsatDoSouboru opens the file named after this unit's ICO.
                _Vykaz = False
                _PrvniVykaz = True
                ' Prints a four-line header for the unit: ICO, name, period as MM/YYYY and a
                ' dashed separator. Obdobi and Rok must already be set, or the header shows zeros.
                vyTisknout("IČO: " & value.ICO & Space(20) & "Opis výstupu JASÚ" & Space(20) & "Sestava: OJ")
                vyTisknout(value.Nazev & Space(20) & "Období: " & Format(_Obdobi, "00") & "/" & Format(_Rok, "0000"))
                vyTisknout(StrDup(87, "-"))
                vyTisknout(" ")
            End If
            _MajitelRUV = value
        End Set
    End Property

    Public Property TypVykazu() As TypVykazu
        Get
            Return _TypVykazu
        End Get
        Set(ByVal value As TypVykazu)
            'ukončení tisku předcházejícího výkazu
            If _PrvniICOTisk = False And _PrvniVykaz Then
                ' "*" becomes a form feed in the print buffer. It is added only when an earlier
                ' unit has been closed with output and the current unit has not written anything
                ' yet.
                vyTisknout("*")
            End If
            _TypVykazu = value
        End Set
    End Property

    Public ReadOnly Property PocetVystoupenychVykazu() As Long
        Get
            Return _PocetVystoupenychVykazu
        End Get
    End Property

    ''' <summary>
    ''' The print buffer, one array element per line, with Chr(12) for page breaks. It is Nothing
    ''' until the first line is printed.
    ''' </summary>
    Public ReadOnly Property Tisk() As String()
        Get
            Return mTisk
        End Get
    End Property

    ''' <summary>
    ''' Returns the list object itself, so later output calls change what a caller holds.
    ''' </summary>
    Public ReadOnly Property VystoupeneSoubory As List(Of String)
        Get
            Return _VystoupeneSoubory
        End Get
    End Property

    ''' <summary>
    ''' Fills the mode flag: from 2011 on, "NK" goes into positions 15-16; for earlier years only
    ''' "N" goes into position 15. The record must already be at least 16 characters long.
    ''' </summary>
    Private Sub DosaditRezimARad(ByRef RadekVystupu As String)
        If _Rok >= 2011 Then
            Mid(RadekVystupu, 15, 2) = "NK"
        Else
            Mid(RadekVystupu, 15, 1) = "N"
        End If
    End Sub

    ''' <summary>
    ''' Converts an amount to 13 digits of hundredths, without its sign, truncating rather than
    ''' rounding. From 2011, 1234.567 gives 123456 and then "0000000123456". For earlier years the
    ''' amount is first divided by 1000: 1234567.89 gives 123456 as well. The sign is written
    ''' separately by the callers.
    ''' </summary>
    Private Function CastkaDoVystupu(ByVal CastkaKc As Decimal) As String
        If _Rok >= 2011 Then
            CastkaDoVystupu = Right(mNuly & Fix(100 * Math.Abs(CastkaKc)), 13)
        Else
            CastkaDoVystupu = Right(mNuly & Fix(100 * Math.Abs(CastkaKc / 1000)), 13)
        End If
    End Function

    ''' <summary>
    ''' Appends one line to the print buffer. "*" is stored as a form feed, and an empty call stores
    ''' an empty line.
    ''' </summary>
    Private Function vyTisknout(Optional ByVal TRadek As String = "") As Boolean
        Dim st As String = ".vyTisknout"
        Try
            Dim sRadek As String = TRadek
            ' The array grows by exactly one element per line, so its upper bound always equals
            ' mTRadek before the increment.
            ReDim Preserve mTisk(mTRadek)
            If sRadek = "*" Then
                mTisk(mTRadek) = Chr(12)
            Else
                mTisk(mTRadek) = sRadek
            End If
            mTRadek = mTRadek + 1
        Catch ex As Exception
            MsgBox(className & st & " - chyba: " & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Closes the current unit's data file and adds the unit's ICO to the parameter file, unless
    ''' that ICO is already listed. Returns True also for a duplicate, and False only when an
    ''' exception occurs, after showing it in a message box.
    ''' </summary>
    Private Function zapsatDoJASUPARM() As Boolean
        Dim st As String = ".zapsatDoJASUPARM"
        zapsatDoJASUPARM = False
        Try
            ' The data file is closed first, even when the ICO turns out to be a duplicate, so the
            ' next unit can open its own file under a new file number.
            FileClose(_File)
            'pokud už IČO vypsáno, nepokračovat
            If _VystoupenaICa.Contains(_MajitelRUV.ICO) Then
                zapsatDoJASUPARM = True
                Exit Function
            End If
            ' The ICO is recorded before writing, so if the write fails it will not be retried for
            ' the same ICO.
            _VystoupenaICa.Add(_MajitelRUV.ICO)

            ' Each line names the data file of one unit in the same form zapsatDoSouboru uses: ICO
            ' "1234567" gives "01234567.01".
            Dim sRadek As String = Right("00000000" & _MajitelRUV.ICO, 8) & ".01"
            ' The parameter file is opened, and registered in the output list, only for the first
            ' unit listed. OpenMode.Output replaces whatever the file held before.
            If _PrvniICO Then
                _FileParm = FreeFile()
                FileOpen(_FileParm, _SouborJasuParmFil, OpenMode.Output)
                If _VystoupeneSoubory.Contains(_SouborJasuParmFil) = False Then _VystoupeneSoubory.Add(_SouborJasuParmFil)
                _PrvniICO = False
            End If
            PrintLine(_FileParm, sRadek)
            zapsatDoJASUPARM = True
        Catch ex As Exception
            MsgBox(className & st & " - chyba: " & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Writes all records of the current report type (TypVykazu) for the current unit (MajitelRUV)
    ''' for Rok/Obdobi, and returns True when it finishes. It returns False when a record cannot be
    ''' written. Any other exception is rethrown wrapped with a Czech message. The work runs in four
    ''' stages: account-state records for type 45 or 47, report-row records driven by the row lists,
    ''' text attachments for type 62, and budget changes for type 45.
    ''' </summary>
    Public Function VystoupitVykaz() As Boolean
        VystoupitVykaz = True
        ' The list of written files covers only this call; the data file path is re-added on the
        ' first write, and a data file already open from an earlier report of the same unit is not
        ' re-added.
        _VystoupeneSoubory.Clear()
        Try
            Dim Vykaz As UcetniVykaz
            Dim pPar As Integer
            Dim pRadkuProVystup As Integer

            Dim UvList As UkazatelVykazuList = New UkazatelVykazuList
            Dim Uv As UkazatelVykazu
            Dim pe As Long
            Dim vu As Long
            Dim sRadek As String
            Dim sCas As Decimal
            Dim bVystoupit As Boolean
            Dim sText As String
            Dim pPaskaProPoradi() As String 'paska s radky pro nadefinovane vykazy
            Dim poNad As Integer 'pocatecni hodnota nadefinovaneho poradi - radek 
            Dim poLeft As Integer ' minulý radek nadefinovaný vykazu
            Dim cstCis As String 'text polozky oznaceni v IDUK

            Dim VykazTPList As New VykazTextyPrilohyList
            Dim VykazTP As VykazTextyPrilohy

            Dim sl As Integer 'citac

            ' Report heading in the printout. It is written even when the report then produces no
            ' records.
            vyTisknout(" ")
            vyTisknout(" ")
            vyTisknout("Výkaz: " & _TypVykazu.Nazev)
            vyTisknout(" ")

            Dim ic As String = _MajitelRUV.ICO
            Dim typVyk As Integer = _TypVykazu.InterniCislo
            ' Two-digit code from the unit for this ICO and year, for example 5 gives "05". Only
            ' type 69 uses it, appending it after the row number.
            Dim ZOD As String = Right("00" & CInt(_MajitelRUV.DejZOD(ic, _Rok)), 2)

            'pokud se vystupuje vykaz Rozvaha, provádí se výpočet používaných pomocných účtů (v případě pouzitych SI OP - kopie úz)
            Dim sk As New Kontace.StavKonto
            Dim sks As New Kontace.StavKontoList
            ' The report object supplies the ID that loads type 62 text attachments, and it
            ' records the output action at the end.
            Vykaz = New UcetniVykaz(_Rok, _Obdobi, ic.ToString, typVyk)
            Dim IdVY As Integer = Vykaz.ID
            ' ro_ucto is overwritten below with the last index of the chosen order table and
            ' serves as the upper bound of the cursor loops.
            Dim ro_ucto As Short = _Rok

            ' Type 45 first writes two passes over account states (modes 0 and 1), and then the
            ' general row pass and the budget-change pass follow.
            If (typVyk = 45) Then
                ' Mode 0 yields the approved-budget and actual-value records for budget items.
                sks = sks.DejSeznamStavKonto(ic, _Rok, _Obdobi, 0)
                For Each sk In sks
                    'radek I.
                    If sk.SchvalRozp <> 0 And sk.Sespol >= 10 And sk.Sespol <= 79 Then
                        ' Eight-digit ICO plus 67 spaces gives a 75-character record. Mid
                        ' statements only overwrite within that length, so every later field must
                        ' end by position 75.
                        sRadek = Right(mNuly & ic, 8) & Space(67)
                        ' The action number is cut down to tens and split with its last three
                        ' digits first: Akce 12345 gives 12340, then "012340", and positions 9-14
                        ' get "340" & "012" = "340012".
                        cstCis = Right(mNuly & 10 * Int(sk.Akce / 10), 6)
                        Mid(sRadek, 9, 6) = Mid(cstCis, 4) & Left(cstCis, 3)
                        DosaditRezimARad(sRadek)
                        ' Approved-budget lines always carry "0101" as the date and "9999" as the
                        ' next code, whatever the period.
                        Mid(sRadek, 17, 4) = "0101"
                        Mid(sRadek, 21, 4) = "9999"
                        ' Groups 10-49 and 50-79 get different four-character codes; the outer
                        ' condition has already restricted the group to 10-79.
                        If sk.Sespol >= 10 And sk.Sespol < 50 Then
                            Mid(sRadek, 25, 4) = "2228"
                        Else
                            Mid(sRadek, 25, 4) = "2231"
                        End If
                        ' Positions 29-36 hold four two-digit parts: Od, Par, Sespol and Pol. For
                        ' example 1, 23, 45 and 6 give "01234506".
                        cstCis = Right(mNuly & sk.Od, 2) & Right(mNuly & sk.Par, 2)
                        cstCis = cstCis & Right(mNuly & sk.Sespol, 2) & Right(mNuly & sk.Pol, 2)
                        Mid(sRadek, 29, 8) = cstCis
                        ' A Zazp of 1-99 goes, padded to three digits, into positions 73-75. From
                        ' 100 on it goes rotated into positions 37-39 (123 gives "23" & "1" =
                        ' "231"). Below 1 the field stays blank.
                        cstCis = Right(mNuly & sk.Zazp, 3)
                        If sk.Zazp < 1 Then
                            Mid(sRadek, 73, 3) = Space(3)
                        ElseIf sk.Zazp < 100 Then
                            Mid(sRadek, 73, 3) = cstCis
                        Else
                            Mid(sRadek, 37, 3) = Mid(cstCis, 2) & Left(cstCis, 1)
                        End If

                        ' A zero amount leaves position 45 as a space; only a sign character
                        ' distinguishes positive from negative, because CastkaDoVystupu drops the
                        ' sign.
                        If sk.SchvalRozp < 0 Then
                            Mid(sRadek, 45, 1) = "-"
                        ElseIf sk.SchvalRozp > 0 Then
                            Mid(sRadek, 45, 1) = "+"
                        End If
                        ' The amount fills the first amount column (46-58), and the second one
                        ' (60-72) is zero-filled. Other lines swap this, with their sign at 59.
                        Mid(sRadek, 46, 13) = CastkaDoVystupu(sk.SchvalRozp)
                        Mid(sRadek, 60, 13) = mNuly
                        ' A failed write ends the whole report at once with False, so later
                        ' records of this report are never attempted.
                        If zapsatDoSouboru(sRadek) = False Then VystoupitVykaz = False : Exit Function
                    End If

                    '01061 - Skutečnost
                    'Skutecnost se vypisuje pouzije se uctovani podle SI OP
                    If sk.Skutecnost <> 0 And sk.Sespol >= 10 And sk.Sespol <= 79 Then
                        'Pasiva 
                        sRadek = Right(mNuly & ic, 8) & Space(67)
                        DosaditRezimARad(sRadek)
                        ' Actual values are dated on the last day of the period, unlike the
                        ' approved budget.
                        Mid(sRadek, 17, 4) = _PosledniDen

                        ' And binds tighter than Or, so this reads (10-49) Or (70-79). Groups
                        ' 50-69 take the Else branch.
                        If sk.Sespol >= 10 And sk.Sespol < 50 Or sk.Sespol >= 70 And sk.Sespol < 80 Then
                            Mid(sRadek, 9, 6) = "000000"
                            Mid(sRadek, 21, 4) = "9981"
                            Mid(sRadek, 25, 4) = "2228"

                            If sk.Skutecnost < 0 Then
                                Mid(sRadek, 45, 1) = "-"
                            ElseIf sk.Skutecnost > 0 Then
                                Mid(sRadek, 45, 1) = "+"
                            End If
                            Mid(sRadek, 46, 13) = CastkaDoVystupu(sk.Skutecnost)
                            Mid(sRadek, 60, 13) = mNuly

                            'Aktiva
                        Else
                            ' Groups 50-69 keep the action number and put the amount in the second
                            ' column.
                            cstCis = Right(mNuly & 10 * Int(sk.Akce / 10), 6)
                            Mid(sRadek, 9, 6) = Mid(cstCis, 4) & Left(cstCis, 3)
                            Mid(sRadek, 21, 4) = "9982"
                            Mid(sRadek, 25, 4) = "2231"

                            ' The sign is inverted for this column: a negative value gets "+" and
                            ' a positive one "-". Mode 1 below writes groups 50-79 with the sign
                            ' unchanged.
                            If sk.Skutecnost < 0 Then
                                Mid(sRadek, 59, 1) = "+"
                            ElseIf sk.Skutecnost > 0 Then
                                Mid(sRadek, 59, 1) = "-"
                            End If
                            Mid(sRadek, 60, 13) = CastkaDoVystupu(sk.Skutecnost)
                            Mid(sRadek, 46, 13) = mNuly

                        End If

                        cstCis = Right(mNuly & sk.Od, 2) & Right(mNuly & sk.Par, 2)
                        cstCis = cstCis & Right(mNuly & sk.Sespol, 2) & Right(mNuly & sk.Pol, 2)
                        Mid(sRadek, 29, 8) = cstCis

                        cstCis = Right(mNuly & sk.Zazp, 3)
                        If sk.Zazp < 1 Then
                            Mid(sRadek, 73, 3) = Space(3)
                        ElseIf sk.Zazp < 100 Then
                            Mid(sRadek, 73, 3) = cstCis
                        Else
                            Mid(sRadek, 37, 3) = Mid(cstCis, 2) & Left(cstCis, 1)
                        End If

                        ' Only groups 50-69 carry the two-character Uz code at positions 40-41; Uz
                        ' values outside both lists leave it blank.
                        If sk.Sespol >= 50 And sk.Sespol < 70 Then
                            Select Case sk.Uz
                                Case 99952, 99953, 99954, 99955, 99956, 99958, 99959, 99960, 99961, 99962, 99963
                                    ' Concatenation binds looser than subtraction, so 99955 gives
                                    ' 5 and then "05"; all Uz values from 99971 to 99978 share
                                    ' "13".
                                    Mid(sRadek, 40, 2) = Right(mNuly & sk.Uz - 99950, 2)
                                Case 99971, 99972, 99973, 99974, 99975, 99976, 99977, 99978
                                    Mid(sRadek, 40, 2) = "13"
                            End Select
                        End If
                        If zapsatDoSouboru(sRadek) = False Then VystoupitVykaz = False : Exit Function
                    End If

                Next
                ' Mode 1 writes one record per returned account state. Zero amounts are skipped
                ' through the flag v rather than by a filter condition.
                sks = sks.DejSeznamStavKonto(ic, _Rok, _Obdobi, 1)
                For Each sk In sks
                    'radek II. Fond prostředků peněžních
                    sRadek = Right(mNuly & ic, 8) & Space(67)
                    ' v is cleared when the amount chosen for the record is zero, so no empty line
                    ' is written.
                    Dim v As Boolean = True

                    cstCis = Right(mNuly & 10 * Int(sk.Akce / 10), 6)
                    Mid(sRadek, 9, 6) = Mid(cstCis, 4) & Left(cstCis, 3)
                    DosaditRezimARad(sRadek)
                    Mid(sRadek, 17, 4) = _PosledniDen
                    ' Every mode 1 record uses the fixed codes "9983" and "2257"; position 44
                    ' holds "1".
                    Mid(sRadek, 21, 4) = "9983"
                    Mid(sRadek, 25, 4) = "2257"
                    Mid(sRadek, 44, 1) = "1" '-fondu

                    cstCis = Right(mNuly & sk.Zazp, 3)
                    If sk.Zazp < 1 Then
                        Mid(sRadek, 73, 3) = Space(3)
                    ElseIf sk.Zazp < 100 Then
                        Mid(sRadek, 73, 3) = cstCis
                    Else
                        Mid(sRadek, 37, 3) = Mid(cstCis, 2) & Left(cstCis, 1)
                    End If

                    'ulozeny UZ nesedi s kodem - arg.
                    Select Case sk.Uz
                        Case 99952, 99953, 99954, 99955, 99956, 99958, 99959, 99960, 99961, 99962, 99963
                            Mid(sRadek, 40, 2) = Right(mNuly & sk.Uz - 99950, 2)
                        Case 99971, 99972, 99973, 99974, 99975, 99976, 99977, 99978
                            Mid(sRadek, 40, 2) = "13"
                    End Select

                    ' Only groups 10-79 get their own classification; any other group is written
                    ' with the fixed classification "00005010" and its opening balance.
                    If sk.Sespol >= 10 And sk.Sespol < 80 Then
                        cstCis = Right(mNuly & sk.Od, 2) & Right(mNuly & sk.Par, 2)
                        cstCis = cstCis & Right(mNuly & sk.Sespol, 2) & Right(mNuly & sk.Pol, 2)
                        Mid(sRadek, 29, 8) = cstCis

                        'pro pasiva 50 - 69 je ulozena castka nasledovne
                        If sk.Sespol >= 10 And sk.Sespol < 50 Then
                            If sk.Skutecnost < 0 Then
                                Mid(sRadek, 45, 1) = "-"
                            ElseIf sk.Skutecnost > 0 Then
                                Mid(sRadek, 45, 1) = "+"
                            Else
                                v = False
                            End If
                            Mid(sRadek, 46, 13) = CastkaDoVystupu(sk.Skutecnost)
                            Mid(sRadek, 60, 13) = mNuly

                            'castka pro aktiva 00010-99950 pripadne 50-79
                        Else
                            ' In mode 1, groups 50-79 use the second amount column with the sign
                            ' kept as it is, unlike the inverted sign in mode 0.
                            If sk.Skutecnost < 0 Then
                                Mid(sRadek, 59, 1) = "-"
                            ElseIf sk.Skutecnost > 0 Then
                                Mid(sRadek, 59, 1) = "+"

                            Else
                                v = False
                            End If

                            Mid(sRadek, 60, 13) = CastkaDoVystupu(sk.Skutecnost)
                            Mid(sRadek, 46, 13) = mNuly
                        End If
                    Else
                        '80 - pocatecni stav
                        Mid(sRadek, 29, 8) = "00005010"
                        ' The opening balance goes into the first amount column with its natural
                        ' sign; a zero balance suppresses the record.
                        If sk.PocStav < 0 Then
                            Mid(sRadek, 45, 1) = "-"
                        ElseIf sk.PocStav > 0 Then
                            Mid(sRadek, 45, 1) = "+"
                        Else
                            v = False
                        End If

                        Mid(sRadek, 46, 13) = CastkaDoVystupu(sk.PocStav)
                        Mid(sRadek, 60, 13) = mNuly
                    End If
                    ' Records are written only for non-zero amounts, so an account state whose
                    ' relevant value is zero leaves no trace in the file.
                    If v = True Then
                        If zapsatDoSouboru(sRadek) = False Then
                            VystoupitVykaz = False
                            Exit Function
                        End If
                    End If
                Next
            ElseIf typVyk = 47 Then

                ' Type 47 uses mode 2 and writes only approved-budget records.
                sks = sks.DejSeznamStavKonto(ic, _Rok, _Obdobi, 2)
                For Each sk In sks
                    sRadek = Right(mNuly & ic, 8) & Space(67)
                    Dim v As Boolean = True

                    ' Unlike type 45, the action number is not cut down to tens: Akce 12345 gives
                    ' "012345" and then "345012".
                    cstCis = Right(mNuly & sk.Akce, 6)
                    Mid(sRadek, 9, 6) = Mid(cstCis, 4) & Left(cstCis, 3)
                    DosaditRezimARad(sRadek)
                    Mid(sRadek, 17, 4) = "0101"
                    Mid(sRadek, 21, 4) = "9999"

                    If sk.Sespol >= 10 And sk.Sespol < 50 Then
                        Mid(sRadek, 25, 4) = "2228"
                    Else
                        Mid(sRadek, 25, 4) = "2231"
                    End If

                    ' The classification is written in four two-digit pieces; the result matches
                    ' the single eight-character write used for type 45.
                    Mid(sRadek, 29, 2) = Right(mNuly & sk.Od, 2)
                    Mid(sRadek, 31, 2) = Right(mNuly & sk.Par, 2)
                    Mid(sRadek, 33, 2) = Right(mNuly & sk.Sespol, 2)
                    Mid(sRadek, 35, 2) = Right(mNuly & sk.Pol, 2)

                    ' A zero approved budget leaves the sign blank and marks the record as
                    ' skipped.
                    If sk.SchvalRozp < 0 Then
                        Mid(sRadek, 45, 1) = "-"
                    ElseIf sk.SchvalRozp > 0 Then
                        Mid(sRadek, 45, 1) = "+"
                    Else
                        v = False
                    End If

                    Mid(sRadek, 46, 13) = CastkaDoVystupu(sk.SchvalRozp)
                    Mid(sRadek, 60, 13) = mNuly

                    cstCis = Right(mNuly & sk.Zazp, 3)
                    If sk.Zazp < 1 Then
                        Mid(sRadek, 73, 3) = Space(3)
                    ElseIf sk.Zazp < 100 Then
                        Mid(sRadek, 73, 3) = cstCis
                    Else
                        Mid(sRadek, 37, 3) = Mid(cstCis, 2) & Left(cstCis, 1)
                    End If

                    If v = True Then
                        If zapsatDoSouboru(sRadek) = False Then
                            VystoupitVykaz = False
                            Exit Function
                        End If
                    End If
                Next

            ElseIf typVyk = 50 Then
                ' For types 50 and 60-64, a fixed table maps report row numbers to eight-character
                ' codes. The first eight characters of an entry are the code. For type 62,
                ' characters 9-11 give the report part and the rest the row; for the other types,
                ' everything from character 9 on is the row. Entries must be in ascending row
                ' order within a part, because the cursor below only moves forward.
                ro_ucto = 12
                ReDim pPaskaProPoradi(12)
                ' For example "11xx110010" yields code "11xx1100" for row 10.
                pPaskaProPoradi(0) = "11xx110010"
                pPaskaProPoradi(1) = "11xx110120"
                pPaskaProPoradi(2) = "11xx110230"
                pPaskaProPoradi(3) = "12xx120040"
                pPaskaProPoradi(4) = "12xx120150"
                pPaskaProPoradi(5) = "12xx120260"
                pPaskaProPoradi(6) = "13xx130070"
                pPaskaProPoradi(7) = "13xx130180"
                pPaskaProPoradi(8) = "13xx130290"
                pPaskaProPoradi(9) = "14xx1400100"
                pPaskaProPoradi(10) = "14xx1401110"
                pPaskaProPoradi(11) = "14xx1402120"
                pPaskaProPoradi(12) = "5xxx5000130"
            ElseIf (typVyk = 60) Then
                ' Entries 101 and 102 parse to rows 1090 and 1100. Rows 10 and 1090 are suppressed
                ' later for type 60.
                ro_ucto = 172
                ReDim pPaskaProPoradi(172)
                pPaskaProPoradi(0) = "A000000010"
                pPaskaProPoradi(1) = "A000000020"
                pPaskaProPoradi(2) = "A100000030"
                pPaskaProPoradi(3) = "A100000140"
                pPaskaProPoradi(4) = "A100000250"
                pPaskaProPoradi(5) = "A100000360"
                pPaskaProPoradi(6) = "A100000470"
                pPaskaProPoradi(7) = "A100000580"
                pPaskaProPoradi(8) = "A100000690"
                pPaskaProPoradi(9) = "A1000007100"
                pPaskaProPoradi(10) = "A1000008110"
                pPaskaProPoradi(11) = "A1000009120"
                pPaskaProPoradi(12) = "A2000000130"
                pPaskaProPoradi(13) = "A2000001140"
                pPaskaProPoradi(14) = "A2000002150"
                pPaskaProPoradi(15) = "A2000003160"
                pPaskaProPoradi(16) = "A2000004170"
                pPaskaProPoradi(17) = "A2000005180"
                pPaskaProPoradi(18) = "A2000006190"
                pPaskaProPoradi(19) = "A2000007200"
                pPaskaProPoradi(20) = "A2000008210"
                pPaskaProPoradi(21) = "A2000009220"
                pPaskaProPoradi(22) = "A2000010230"
                pPaskaProPoradi(23) = "A3000000240"
                pPaskaProPoradi(24) = "A3000001250"
                pPaskaProPoradi(25) = "A3000002260"
                pPaskaProPoradi(26) = "A3000003270"
                pPaskaProPoradi(27) = "A3000004280"
                pPaskaProPoradi(28) = "A3000005290"
                pPaskaProPoradi(29) = "A3000006300"
                pPaskaProPoradi(30) = "A3000007310"
                pPaskaProPoradi(31) = "A3000008320"
                pPaskaProPoradi(32) = "A3000009330"
                pPaskaProPoradi(33) = "A4000000340"
                pPaskaProPoradi(34) = "A4000001350"
                pPaskaProPoradi(35) = "A4000002360"
                pPaskaProPoradi(36) = "A4000003370"
                pPaskaProPoradi(37) = "A4000004380"
                pPaskaProPoradi(38) = "A4000005390"
                pPaskaProPoradi(39) = "A4000006400"

                pPaskaProPoradi(40) = "B0000000410"
                pPaskaProPoradi(41) = "B1000000420"
                pPaskaProPoradi(42) = "B1000001430"
                pPaskaProPoradi(43) = "B1000002440"
                pPaskaProPoradi(44) = "B1000003450"
                pPaskaProPoradi(45) = "B1000004460"
                pPaskaProPoradi(46) = "B1000005470"
                pPaskaProPoradi(47) = "B1000006480"
                pPaskaProPoradi(48) = "B1000007490"
                pPaskaProPoradi(49) = "B1000008500"
                pPaskaProPoradi(50) = "B1000009510"
                pPaskaProPoradi(51) = "B1000010520"
                pPaskaProPoradi(52) = "B2000000530"
                pPaskaProPoradi(53) = "B2000001540"
                pPaskaProPoradi(54) = "B2000002550"
                pPaskaProPoradi(55) = "B2000003560"
                pPaskaProPoradi(56) = "B2000004570"
                pPaskaProPoradi(57) = "B2000005580"
                pPaskaProPoradi(58) = "B2000006590"
                pPaskaProPoradi(59) = "B2000007600"
                pPaskaProPoradi(60) = "B2000008610"
                pPaskaProPoradi(61) = "B2000009620"
                pPaskaProPoradi(62) = "B2000010630"
                pPaskaProPoradi(63) = "B2000011640"
                pPaskaProPoradi(64) = "B2000012650"
                pPaskaProPoradi(65) = "B2000013660"
                pPaskaProPoradi(66) = "B2000014670"
                pPaskaProPoradi(67) = "B2000015680"
                pPaskaProPoradi(68) = "B2000016690"
                pPaskaProPoradi(69) = "B2000017700"
                pPaskaProPoradi(70) = "B2000018710"
                pPaskaProPoradi(71) = "B2000019720"
                pPaskaProPoradi(72) = "B2000020730"
                pPaskaProPoradi(73) = "B2000021740"
                pPaskaProPoradi(74) = "B2000022750"
                pPaskaProPoradi(75) = "B2000023760"
                pPaskaProPoradi(76) = "B2000024770"
                pPaskaProPoradi(77) = "B2000025780"
                pPaskaProPoradi(78) = "B2000026790"
                pPaskaProPoradi(79) = "B2000027800"
                pPaskaProPoradi(80) = "B2000028810"
                pPaskaProPoradi(81) = "B3000000820"
                pPaskaProPoradi(82) = "B3000001830"
                pPaskaProPoradi(83) = "B4000000840"
                pPaskaProPoradi(84) = "B4000001850"
                pPaskaProPoradi(85) = "B4000002860"
                pPaskaProPoradi(86) = "B4000003870"
                pPaskaProPoradi(87) = "B4000004880"
                pPaskaProPoradi(88) = "B4000005890"
                pPaskaProPoradi(89) = "B4000006900"
                pPaskaProPoradi(90) = "B4000007910"
                pPaskaProPoradi(91) = "B4000008920"
                pPaskaProPoradi(92) = "B4000009930"
                pPaskaProPoradi(93) = "B4000010940"
                pPaskaProPoradi(94) = "B4000011950"
                pPaskaProPoradi(95) = "B4000012960"
                pPaskaProPoradi(96) = "B4000013970"
                pPaskaProPoradi(97) = "B4000014980"
                pPaskaProPoradi(98) = "B4000015990"
                pPaskaProPoradi(99) = "B40000161000"
                pPaskaProPoradi(100) = "B40000171010"

                pPaskaProPoradi(101) = "C00000001090"
                pPaskaProPoradi(102) = "C00000001100"
                pPaskaProPoradi(103) = "C10000001110"
                pPaskaProPoradi(104) = "C10000011120"
                pPaskaProPoradi(105) = "C10000021130"
                pPaskaProPoradi(106) = "C10000031140"
                pPaskaProPoradi(107) = "C10000041150"
                pPaskaProPoradi(108) = "C10000051160"
                pPaskaProPoradi(109) = "C10000061170"
                pPaskaProPoradi(110) = "C10000071180"
                pPaskaProPoradi(111) = "C10000081190"
                pPaskaProPoradi(112) = "C20000001200"
                pPaskaProPoradi(113) = "C20000011210"
                pPaskaProPoradi(114) = "C20000021220"
                pPaskaProPoradi(115) = "C20000031230"
                pPaskaProPoradi(116) = "C20000041240"
                pPaskaProPoradi(117) = "C20000051250"
                pPaskaProPoradi(118) = "C20000061260"
                pPaskaProPoradi(119) = "C30000001270"
                pPaskaProPoradi(120) = "C30000011280"
                pPaskaProPoradi(121) = "C30000021290"
                pPaskaProPoradi(122) = "C30000031300"

                pPaskaProPoradi(123) = "D00000001310"
                pPaskaProPoradi(124) = "D10000001320"
                pPaskaProPoradi(125) = "D10000011330"
                pPaskaProPoradi(126) = "D20000001340"
                pPaskaProPoradi(127) = "D20000011350"
                pPaskaProPoradi(128) = "D30000001360"
                pPaskaProPoradi(129) = "D30000011370"
                pPaskaProPoradi(130) = "D30000021380"
                pPaskaProPoradi(131) = "D30000031390"
                pPaskaProPoradi(132) = "D30000041400"
                pPaskaProPoradi(133) = "D30000051410"
                pPaskaProPoradi(134) = "D30000061420"
                pPaskaProPoradi(135) = "D30000071430"
                pPaskaProPoradi(136) = "D30000081440"
                pPaskaProPoradi(137) = "D30000091450"
                pPaskaProPoradi(138) = "D40000001460"
                pPaskaProPoradi(139) = "D40000011470"
                pPaskaProPoradi(140) = "D40000021480"
                pPaskaProPoradi(141) = "D40000031490"
                pPaskaProPoradi(142) = "D40000041500"
                pPaskaProPoradi(143) = "D40000051510"
                pPaskaProPoradi(144) = "D40000061520"
                pPaskaProPoradi(145) = "D40000071530"
                pPaskaProPoradi(146) = "D40000081540"
                pPaskaProPoradi(147) = "D40000091550"
                pPaskaProPoradi(148) = "D40000101560"
                pPaskaProPoradi(149) = "D40000111570"
                pPaskaProPoradi(150) = "D40000121580"
                pPaskaProPoradi(151) = "D40000131590"
                pPaskaProPoradi(152) = "D40000141600"
                pPaskaProPoradi(153) = "D40000151610"
                pPaskaProPoradi(154) = "D40000161620"
                pPaskaProPoradi(155) = "D40000171630"
                pPaskaProPoradi(156) = "D40000181640"
                pPaskaProPoradi(157) = "D40000191650"
                pPaskaProPoradi(158) = "D40000201660"
                pPaskaProPoradi(159) = "D40000211670"
                pPaskaProPoradi(160) = "D40000221680"
                pPaskaProPoradi(161) = "D40000231690"
                pPaskaProPoradi(162) = "D40000241700"
                pPaskaProPoradi(163) = "D40000251710"
                pPaskaProPoradi(164) = "D40000261720"
                pPaskaProPoradi(165) = "D40000271730"
                pPaskaProPoradi(166) = "D40000281740"
                pPaskaProPoradi(167) = "D40000291750"
                pPaskaProPoradi(168) = "D40000301760"
                pPaskaProPoradi(169) = "D40000311770"
                pPaskaProPoradi(170) = "D40000321780"
                pPaskaProPoradi(171) = "D40000331790"
                pPaskaProPoradi(172) = "D40000341800"

            ElseIf (typVyk = 61) Then
                ro_ucto = 112
                ReDim pPaskaProPoradi(112)
                pPaskaProPoradi(0) = "A000000010"
                pPaskaProPoradi(1) = "A100000020"
                pPaskaProPoradi(2) = "A100000130"
                pPaskaProPoradi(3) = "A100000240"
                pPaskaProPoradi(4) = "A100000350"
                pPaskaProPoradi(5) = "A100000460"
                pPaskaProPoradi(6) = "A100000570"
                pPaskaProPoradi(7) = "A100000680"
                pPaskaProPoradi(8) = "A100000790"

                pPaskaProPoradi(9) = "A1000008100"
                pPaskaProPoradi(10) = "A1000009110"
                pPaskaProPoradi(11) = "A1000010120"
                pPaskaProPoradi(12) = "A1000011130"
                pPaskaProPoradi(13) = "A1000012140"
                pPaskaProPoradi(14) = "A1000013150"
                pPaskaProPoradi(15) = "A1000014160"
                pPaskaProPoradi(16) = "A1000015170"
                pPaskaProPoradi(17) = "A1000016180"
                pPaskaProPoradi(18) = "A1000017190"
                pPaskaProPoradi(19) = "A1000018200"
                pPaskaProPoradi(20) = "A1000019210"
                pPaskaProPoradi(21) = "A1000020220"
                pPaskaProPoradi(22) = "A1000021230"
                pPaskaProPoradi(23) = "A1000022240"
                pPaskaProPoradi(24) = "A1000023250"
                pPaskaProPoradi(25) = "A1000024260"
                pPaskaProPoradi(26) = "A1000025270"
                pPaskaProPoradi(27) = "A1000026280"
                pPaskaProPoradi(28) = "A1000027290"
                pPaskaProPoradi(29) = "A1000028300"
                pPaskaProPoradi(30) = "A1000029310"
                pPaskaProPoradi(31) = "A1000030320"
                pPaskaProPoradi(32) = "A1000031330"
                pPaskaProPoradi(33) = "A1000032340"

                pPaskaProPoradi(34) = "A2000000350"
                pPaskaProPoradi(35) = "A2000001360"
                pPaskaProPoradi(36) = "A2000002370"
                pPaskaProPoradi(37) = "A2000003380"
                pPaskaProPoradi(38) = "A2000004390"
                pPaskaProPoradi(39) = "A2000005400"

                pPaskaProPoradi(40) = "A3000000410"
                pPaskaProPoradi(41) = "A3000001420"
                pPaskaProPoradi(42) = "A3000002430"
                pPaskaProPoradi(43) = "A3000003440"
                pPaskaProPoradi(44) = "A3000004450"

                pPaskaProPoradi(45) = "A4000000460"
                pPaskaProPoradi(46) = "A4000001470"
                pPaskaProPoradi(47) = "A4000002480"
                pPaskaProPoradi(48) = "A4000003490"
                pPaskaProPoradi(49) = "A4000004500"
                pPaskaProPoradi(50) = "A4000005510"
                pPaskaProPoradi(51) = "A4000006520"

                pPaskaProPoradi(52) = "B0000000600"
                pPaskaProPoradi(53) = "B1000000610"
                pPaskaProPoradi(54) = "B1000001620"
                pPaskaProPoradi(55) = "B1000002630"
                pPaskaProPoradi(56) = "B1000003640"
                pPaskaProPoradi(57) = "B1000004650"
                pPaskaProPoradi(58) = "B1000005660"
                pPaskaProPoradi(59) = "B1000006670"
                pPaskaProPoradi(60) = "B1000007680"
                pPaskaProPoradi(61) = "B1000008690"
                pPaskaProPoradi(62) = "B1000009700"
                pPaskaProPoradi(63) = "B1000010710"
                pPaskaProPoradi(64) = "B1000011720"
                pPaskaProPoradi(65) = "B1000012730"
                pPaskaProPoradi(66) = "B1000013740"
                pPaskaProPoradi(67) = "B1000014750"
                pPaskaProPoradi(68) = "B1000015760"
                pPaskaProPoradi(69) = "B1000016770"
                pPaskaProPoradi(70) = "B1000017780"
                pPaskaProPoradi(71) = "B1000018790"
                pPaskaProPoradi(72) = "B1000019800"
                pPaskaProPoradi(73) = "B1000020810"
                pPaskaProPoradi(74) = "B1000021820"
                pPaskaProPoradi(75) = "B1000022830"
                pPaskaProPoradi(76) = "B1000023840"
                pPaskaProPoradi(77) = "B1000024850"
                pPaskaProPoradi(78) = "B1000025860"

                pPaskaProPoradi(79) = "B2000000870"
                pPaskaProPoradi(80) = "B2000001880"
                pPaskaProPoradi(81) = "B2000002890"
                pPaskaProPoradi(82) = "B2000003900"
                pPaskaProPoradi(83) = "B2000004910"
                pPaskaProPoradi(84) = "B2000005920"
                pPaskaProPoradi(85) = "B2000006930"

                pPaskaProPoradi(86) = "B3000000940"
                pPaskaProPoradi(87) = "B3000001950"
                pPaskaProPoradi(88) = "B3000002960"
                pPaskaProPoradi(89) = "B3000003970"
                pPaskaProPoradi(90) = "B3000004980"
                pPaskaProPoradi(91) = "B3000005990"
                pPaskaProPoradi(92) = "B30000061000"
                pPaskaProPoradi(93) = "B30000071010"
                pPaskaProPoradi(94) = "B30000081020"
                pPaskaProPoradi(95) = "B30000091030"

                pPaskaProPoradi(96) = "B40000001040"
                pPaskaProPoradi(97) = "B40000011050"
                pPaskaProPoradi(98) = "B40000021060"
                pPaskaProPoradi(99) = "B40000031070"
                pPaskaProPoradi(100) = "B40000041080"

                pPaskaProPoradi(101) = "B50000001090"
                pPaskaProPoradi(102) = "B50000011100"
                pPaskaProPoradi(103) = "B50000021110"
                pPaskaProPoradi(104) = "B50000031120"
                pPaskaProPoradi(105) = "B50000041130"
                pPaskaProPoradi(106) = "B50000051140"
                pPaskaProPoradi(107) = "B50000061150"

                pPaskaProPoradi(108) = "B60000001170"
                pPaskaProPoradi(109) = "B60000011180"
                pPaskaProPoradi(110) = "B60000021190"
                pPaskaProPoradi(111) = "B60000031200"
                pPaskaProPoradi(112) = "B60000041210"
            ElseIf (typVyk = 62) Then
                ro_ucto = 233
                ReDim pPaskaProPoradi(233)
                ' For example "A4P1000010410" gives code "A4P10000", part 104 (characters 9-11)
                ' and row 10 (from character 12).
                pPaskaProPoradi(0) = "A4P1000010410"
                pPaskaProPoradi(1) = "A4P1000110420"
                pPaskaProPoradi(2) = "A4P1000210430"
                pPaskaProPoradi(3) = "A4P1000310440"
                pPaskaProPoradi(4) = "A4P2000010450"
                pPaskaProPoradi(5) = "A4P2000110460"
                pPaskaProPoradi(6) = "A4P2000210470"
                pPaskaProPoradi(7) = "A4P3000010480"
                pPaskaProPoradi(8) = "A4P3000110490"
                pPaskaProPoradi(9) = "A4P30002104100"
                pPaskaProPoradi(10) = "A4P30003104110"
                pPaskaProPoradi(11) = "A4P30004104120"
                pPaskaProPoradi(12) = "A4P30005104130"
                pPaskaProPoradi(13) = "A4P30006104140"
                pPaskaProPoradi(14) = "A4P40000104150"
                pPaskaProPoradi(15) = "A4P40001104160"
                pPaskaProPoradi(16) = "A4P40002104170"
                pPaskaProPoradi(17) = "A4P40003104180"

                pPaskaProPoradi(18) = "A4P40004104190"
                pPaskaProPoradi(19) = "A4P40005104200"
                pPaskaProPoradi(20) = "A4P40006104210"
                pPaskaProPoradi(21) = "A4P40007104220"
                pPaskaProPoradi(22) = "A4P40008104230"
                pPaskaProPoradi(23) = "A4P40009104240"
                pPaskaProPoradi(24) = "A4P40010104250"
                pPaskaProPoradi(25) = "A4P40011104260"
                pPaskaProPoradi(26) = "A4P40012104270"
                pPaskaProPoradi(27) = "A4P40013104280"
                pPaskaProPoradi(28) = "A4P40014104290"
                pPaskaProPoradi(29) = "A4P50000104300"
                pPaskaProPoradi(30) = "A4P50001104310"
                pPaskaProPoradi(31) = "A4P50002104320"
                pPaskaProPoradi(32) = "A4P50003104330"
                pPaskaProPoradi(33) = "A4P50004104340"
                pPaskaProPoradi(34) = "A4P50005104350"

                pPaskaProPoradi(35) = "A4P50006104360"
                pPaskaProPoradi(36) = "A4P50007104370"
                pPaskaProPoradi(37) = "A4P50008104380"
                pPaskaProPoradi(38) = "A4P60000104390"
                pPaskaProPoradi(39) = "A4P60001104400"
                pPaskaProPoradi(40) = "A4P60002104410"
                pPaskaProPoradi(41) = "A4P60003104420"
                pPaskaProPoradi(42) = "A4P60004104430"
                pPaskaProPoradi(43) = "A4P60005104440"
                pPaskaProPoradi(44) = "A4P60006104450"
                pPaskaProPoradi(45) = "A4P60007104460"
                pPaskaProPoradi(46) = "A4P60008104470"
                pPaskaProPoradi(47) = "A4P60009104480"
                pPaskaProPoradi(48) = "A4P60010104490"
                pPaskaProPoradi(49) = "A4P60011104500"
                pPaskaProPoradi(50) = "A4P60012104510"
                pPaskaProPoradi(51) = "A4P60013104520"
                pPaskaProPoradi(52) = "A4P60014104530"
                pPaskaProPoradi(53) = "A4P70000104540"
                pPaskaProPoradi(54) = "A4P70001104550"
                pPaskaProPoradi(55) = "A500005210552"
                pPaskaProPoradi(56) = "A500005310553"
                pPaskaProPoradi(57) = "A500005410554"

                pPaskaProPoradi(58) = "AA0000011101"
                pPaskaProPoradi(59) = "AA0000021102"
                pPaskaProPoradi(60) = "AA0000031103"
                pPaskaProPoradi(61) = "AA0000041104"
                pPaskaProPoradi(62) = "AA0000051105"
                pPaskaProPoradi(63) = "AA0000061106"
                pPaskaProPoradi(64) = "AA0000071107"
                pPaskaProPoradi(65) = "AA0000081108"
                pPaskaProPoradi(66) = "AA0000091109"
                pPaskaProPoradi(67) = "AA00001011010"
                pPaskaProPoradi(68) = "AA00001111011"
                pPaskaProPoradi(69) = "AA00001211012"
                pPaskaProPoradi(70) = "AA00001311013"
                pPaskaProPoradi(71) = "AA00001411014"
                pPaskaProPoradi(72) = "AA00001511015"
                pPaskaProPoradi(73) = "AA00001611016"
                pPaskaProPoradi(74) = "AA00001711017"
                pPaskaProPoradi(75) = "AA00001811018"
                pPaskaProPoradi(76) = "AA00001911019"
                pPaskaProPoradi(77) = "AA00002011020"
                pPaskaProPoradi(78) = "AA00002111021"
                pPaskaProPoradi(79) = "AA00002211022"
                pPaskaProPoradi(80) = "AA00002311023"
                pPaskaProPoradi(81) = "AA00002411024"
                pPaskaProPoradi(82) = "AA00002511025"
                pPaskaProPoradi(83) = "AA00002611026"
                pPaskaProPoradi(84) = "AA00002711027"
                pPaskaProPoradi(85) = "AA00002811028"
                pPaskaProPoradi(86) = "AA00002911029"
                pPaskaProPoradi(87) = "AA00003011030"
                pPaskaProPoradi(88) = "AA00003111031"
                pPaskaProPoradi(89) = "AA00003211032"
                pPaskaProPoradi(90) = "AA00003311033"
                pPaskaProPoradi(91) = "AA00003411034"
                pPaskaProPoradi(92) = "AA00003511035"
                pPaskaProPoradi(93) = "AA00003611036"
                pPaskaProPoradi(94) = "AA00003711037"
                pPaskaProPoradi(95) = "AA00003811038"
                pPaskaProPoradi(96) = "AA00003911039"
                pPaskaProPoradi(97) = "AA00004011040"
                pPaskaProPoradi(98) = "AA00004111041"
                pPaskaProPoradi(99) = "AA00004211042"
                pPaskaProPoradi(100) = "AA00004311043"
                pPaskaProPoradi(101) = "AA00004411044"
                pPaskaProPoradi(102) = "AA00004511045"
                pPaskaProPoradi(103) = "AA00004611046"
                pPaskaProPoradi(104) = "AA00004711047"
                pPaskaProPoradi(105) = "AA00004811048"
                pPaskaProPoradi(106) = "AA00004911049"
                pPaskaProPoradi(107) = "AA00005011050"
                pPaskaProPoradi(108) = "AA00005111051"

                ' Spaces inside an entry are part of the code: "B100    20010" gives code "B100
                ' " with part 200 and row 10.
                pPaskaProPoradi(109) = "B100    20010"
                pPaskaProPoradi(110) = "B200    20020"
                pPaskaProPoradi(111) = "B300    20030"
                pPaskaProPoradi(112) = "B400    20040"

                pPaskaProPoradi(113) = "C100    30010"
                pPaskaProPoradi(114) = "C200    30020"
                pPaskaProPoradi(115) = "C300    30030"
                pPaskaProPoradi(116) = "C400    30040"
                pPaskaProPoradi(117) = "C500    30050"
                pPaskaProPoradi(118) = "C600    30060"

                pPaskaProPoradi(119) = "F0A1000060110"
                pPaskaProPoradi(120) = "F0A2000060120"
                pPaskaProPoradi(121) = "F0A2000160130"
                pPaskaProPoradi(122) = "F0A2000260140"
                pPaskaProPoradi(123) = "F0A2000360150"
                pPaskaProPoradi(124) = "F0A3000060160"
                pPaskaProPoradi(125) = "F0A3000160170"
                pPaskaProPoradi(126) = "F0A3000260180"
                pPaskaProPoradi(127) = "F0A3000360190"
                pPaskaProPoradi(128) = "F0A30004601100"
                pPaskaProPoradi(129) = "F0A30005601120"
                pPaskaProPoradi(130) = "F0A30006601130"
                pPaskaProPoradi(131) = "F0A30007601140"
                pPaskaProPoradi(132) = "F0A30008601150"
                pPaskaProPoradi(133) = "F0A30009601160"
                pPaskaProPoradi(134) = "F0A40000601170"

                pPaskaProPoradi(135) = "F0B1000060210"
                pPaskaProPoradi(136) = "F0B2000060220"
                pPaskaProPoradi(137) = "F0B2000160230"
                pPaskaProPoradi(138) = "F0B2000260240"
                pPaskaProPoradi(139) = "F0B2000360250"
                pPaskaProPoradi(140) = "F0B2000460260"
                pPaskaProPoradi(141) = "F0B2000560270"
                pPaskaProPoradi(142) = "F0B2000660280"
                pPaskaProPoradi(143) = "F0B2000760290"
                pPaskaProPoradi(144) = "F0B30000602100"
                pPaskaProPoradi(145) = "F0B30001602110"
                pPaskaProPoradi(146) = "F0B30002602120"
                pPaskaProPoradi(147) = "F0B30003602130"
                pPaskaProPoradi(148) = "F0B30004602140"
                pPaskaProPoradi(149) = "F0B30005602150"
                pPaskaProPoradi(150) = "F0B30006602160"
                pPaskaProPoradi(151) = "F0B30007602170"
                pPaskaProPoradi(152) = "F0B40000602180"

                pPaskaProPoradi(153) = "F0C1000060310"
                pPaskaProPoradi(154) = "F0C2000060320"
                pPaskaProPoradi(155) = "F0C2000160330"
                pPaskaProPoradi(156) = "F0C2000260340"
                pPaskaProPoradi(157) = "F0C2000360350"
                pPaskaProPoradi(158) = "F0C2000460360"
                pPaskaProPoradi(159) = "F0C2000560370"
                pPaskaProPoradi(160) = "F0C2000660380"
                pPaskaProPoradi(161) = "F0C2000760390"
                pPaskaProPoradi(162) = "F0C20008603100"
                pPaskaProPoradi(163) = "F0C30000603110"
                pPaskaProPoradi(164) = "F0C30001603120"
                pPaskaProPoradi(165) = "F0C30002603130"
                pPaskaProPoradi(166) = "F0C30003603140"
                pPaskaProPoradi(167) = "F0C30004603150"
                pPaskaProPoradi(168) = "F0C30005603160"
                pPaskaProPoradi(169) = "F0C30006603170"
                pPaskaProPoradi(170) = "F0C30007603180"
                pPaskaProPoradi(171) = "F0C40000603190"

                pPaskaProPoradi(172) = "F0D1000060410"
                pPaskaProPoradi(173) = "F0D2000060420"
                pPaskaProPoradi(174) = "F0D2000160430"
                pPaskaProPoradi(175) = "F0D2000260440"
                pPaskaProPoradi(176) = "F0D2000360450"
                pPaskaProPoradi(177) = "F0D2000460460"
                pPaskaProPoradi(178) = "F0D2000560470"
                pPaskaProPoradi(179) = "F0D2000660480"
                pPaskaProPoradi(180) = "F0D3000060490"
                pPaskaProPoradi(181) = "F0D30001604100"
                pPaskaProPoradi(182) = "F0D30002604110"
                pPaskaProPoradi(183) = "F0D30003604120"
                pPaskaProPoradi(184) = "F0D30004604130"
                pPaskaProPoradi(185) = "F0D30005604140"
                pPaskaProPoradi(186) = "F0D40000604150"

                pPaskaProPoradi(187) = "F0E1000060510"
                pPaskaProPoradi(188) = "F0E2000060520"
                pPaskaProPoradi(189) = "F0E2000160530"
                pPaskaProPoradi(190) = "F0E2000260540"
                pPaskaProPoradi(191) = "F0E2000360550"
                pPaskaProPoradi(192) = "F0E2000460560"
                pPaskaProPoradi(193) = "F0E2000560570"
                pPaskaProPoradi(194) = "F0E2000660580"
                pPaskaProPoradi(195) = "F0E2000760590"
                pPaskaProPoradi(196) = "F0E30000605100"
                pPaskaProPoradi(197) = "F0E30001605110"
                pPaskaProPoradi(198) = "F0E30002605120"
                pPaskaProPoradi(199) = "F0E30003605130"
                pPaskaProPoradi(200) = "F0E30004605140"
                pPaskaProPoradi(201) = "F0E40000605150"

                pPaskaProPoradi(202) = "F0F1000060610"
                pPaskaProPoradi(203) = "F0F2000060620"
                pPaskaProPoradi(204) = "F0F2000160630"
                pPaskaProPoradi(205) = "F0F2000260640"
                pPaskaProPoradi(206) = "F0F2000360650"
                pPaskaProPoradi(207) = "F0F2000460660"
                pPaskaProPoradi(208) = "F0F2000560670"
                pPaskaProPoradi(209) = "F0F2000660680"
                pPaskaProPoradi(210) = "F0F2000760690"
                pPaskaProPoradi(211) = "F0F30000606100"
                pPaskaProPoradi(212) = "F0F30001606110"
                pPaskaProPoradi(213) = "F0F40000606120"

                pPaskaProPoradi(214) = "F0G1000060710"
                pPaskaProPoradi(215) = "F0G2000060720"
                pPaskaProPoradi(216) = "F0G2000160730"
                pPaskaProPoradi(217) = "F0G2000260740"
                pPaskaProPoradi(218) = "F0G2000360750"
                pPaskaProPoradi(219) = "F0G3000060760"
                pPaskaProPoradi(220) = "F0G4000060770"

                pPaskaProPoradi(221) = "G000000070010"
                pPaskaProPoradi(222) = "G000000170020"
                pPaskaProPoradi(223) = "G000000270030"
                pPaskaProPoradi(224) = "G000000370040"
                pPaskaProPoradi(225) = "G000000470050"
                pPaskaProPoradi(226) = "G000000570060"
                pPaskaProPoradi(227) = "G000000670070"

                pPaskaProPoradi(228) = "H000000080010"
                pPaskaProPoradi(229) = "H000000180020"
                pPaskaProPoradi(230) = "H000000280030"
                pPaskaProPoradi(231) = "H000000380040"
                pPaskaProPoradi(232) = "H000000480050"
                pPaskaProPoradi(233) = "H000000580060"
            ElseIf (typVyk = 63) Then
                ro_ucto = 32
                ReDim pPaskaProPoradi(32)

                ' Here "P000    10" gives code "P000    " for row 10; the spaces inside the code
                ' pass into positions 25-32 unchanged.
                pPaskaProPoradi(0) = "P000    10"
                pPaskaProPoradi(1) = "A000    20"
                pPaskaProPoradi(2) = "Z000    30"
                pPaskaProPoradi(3) = "A100    40"
                pPaskaProPoradi(4) = "A100000150"
                pPaskaProPoradi(5) = "A100000260"
                pPaskaProPoradi(6) = "A100000370"
                pPaskaProPoradi(7) = "A100000480"
                pPaskaProPoradi(8) = "A100000590"
                pPaskaProPoradi(9) = "A1000006100"

                pPaskaProPoradi(10) = "A200    110"
                pPaskaProPoradi(11) = "A2000001120"
                pPaskaProPoradi(12) = "A2000002130"
                pPaskaProPoradi(13) = "A2000003140"
                pPaskaProPoradi(14) = "A2000004150"

                pPaskaProPoradi(15) = "A300    160"
                pPaskaProPoradi(16) = "A400    170"
                pPaskaProPoradi(17) = "B000    180"
                pPaskaProPoradi(18) = "B100    190"
                pPaskaProPoradi(19) = "B200    200"

                pPaskaProPoradi(20) = "B300    210"
                pPaskaProPoradi(21) = "B3000001220"
                pPaskaProPoradi(22) = "B3000002230"
                pPaskaProPoradi(23) = "B3000003240"
                pPaskaProPoradi(24) = "B3000004250"

                pPaskaProPoradi(25) = "B400    260"
                pPaskaProPoradi(26) = "B500    270"
                pPaskaProPoradi(27) = "C000    280"
                pPaskaProPoradi(28) = "C100    290"
                pPaskaProPoradi(29) = "C200    300"
                pPaskaProPoradi(30) = "C300    310"

                pPaskaProPoradi(31) = "F000    320"

                pPaskaProPoradi(32) = "R000    330"
            ElseIf (typVyk = 64) Then
                ro_ucto = 3
                ReDim pPaskaProPoradi(3)

                ' Type 64 has four entries, so only rows 10-40 can get a code.
                pPaskaProPoradi(0) = "C000VK0010"
                pPaskaProPoradi(1) = "C100VK0020"
                pPaskaProPoradi(2) = "C200VK0030"
                pPaskaProPoradi(3) = "C300VK0040"

            End If

            ' Loads the report's rows for this unit and period; their count drives the main loop.
            UvList = UvList.Nacist(_Rok, _Obdobi, ic, typVyk)
            pe = UvList.Pocet
            ' An empty report gets a printed notice, and the text and budget-change stages still
            ' run afterwards.
            If (pe = 0) Then
                vyTisknout("Pro výkaz nenalezeny žádné řádky !")
                VystoupitVykaz = False
            Else
                ' The cursor starts on the first table entry: poNad is its index and poLeft its
                ' row.
                If (typVyk = 50 Or typVyk = 60 Or typVyk = 61 Or typVyk = 63 Or typVyk = 64) Then

                    poNad = 0
                    poLeft = CInt(Mid(pPaskaProPoradi(0), 9))
                ElseIf (typVyk = 62) Then
                    poNad = 0
                    ' Type 62 also tracks the part of the current entry, because its rows restart
                    ' at each part.
                    poLeft = CInt(Mid(pPaskaProPoradi(0), 12))
                    pRadkuProVystup = CInt(Mid(pPaskaProPoradi(0), 9, 3))
                End If

                For vu = 0 To (pe - 1)
                    Uv = UvList(vu)

                    ' Rows whose value is zero are skipped entirely, so the file holds only
                    ' non-zero values.
                    sCas = Uv.HodnotaUkazateleVTisNeboKc(_Rok)
                    If (sCas <> 0) Then
                        sRadek = Right(mNuly & ic, 8)
                        bVystoupit = True

                        Dim radek As Integer = Uv.Radek
                        Dim cast As Integer = Uv.CastVykazu

                        ' Types 20 and unlisted types get an 87-character tail, giving a
                        ' 95-character record. Type 20 writes up to position 95 (positions 88-95),
                        ' which the 75-character form used for the listed types could not hold.
                        Select Case typVyk
                            Case 20
                                sRadek = sRadek & Space(87)
                            Case 45, 47 To 49, 50, 60, 61, 62, 63, 64, 69, 97
                                sRadek = sRadek & Space(67)
                            Case Else
                                sRadek = sRadek & Space(87)
                        End Select
                        DosaditRezimARad(sRadek)
                        ' The second amount column is zero-filled up front. Only type 50 later
                        ' marks it with a "+" at position 59.
                        Mid(sRadek, 60, 13) = mNuly

                        If sCas < 0 Then
                            Mid(sRadek, 45, 1) = "-"
                        ElseIf sCas > 0 Then
                            Mid(sRadek, 45, 1) = "+"
                        End If
                        ' Unlike CastkaDoVystupu, the value is rounded, not truncated, and is
                        ' never divided by 1000. Decimal Math.Round rounds halves to even: 12.345
                        ' gives 1234.5, which rounds to 1234, and 12.355 gives 1236.
                        Mid(sRadek, 46, 13) = Right(mNuly & CStr(Math.Round(100 * Math.Abs(sCas), 0)), 13)

                        Select Case (typVyk)
                            Case 20
                                ' In part 200, a supplementary value is placed depending on the
                                ' row. In other parts only rows 10 and 12 are written.
                                If (Uv.CastVykazu = 200) Then
                                    If (Uv.Radek = 3 Or Uv.Radek = 4 Or (Uv.Radek > 5 And Uv.Radek < 9)) Then
                                        ' Rows 3, 4 and 6-8 put the supplementary value, padded to
                                        ' three digits, into positions 37-39.
                                        Mid(sRadek, 37, 3) = Right(mNuly & Uv.Doplnek, 3)
                                    ElseIf (Uv.Radek = 9) Then
                                        sText = Right(mNuly & Uv.Doplnek, 6)
                                        ' Row 9 rotates its supplementary value like an action
                                        ' number: 12345 gives "012345" and then "345012".
                                        Mid(sRadek, 9, 6) = Mid(sText, 4) & Left(sText, 3)
                                    ElseIf (Uv.Radek = 11) Then
                                        ' Row 11 uses positions 88-95, which exist only in the
                                        ' 95-character type 20 record.
                                        Mid(sRadek, 88, 8) = Right(mNuly & Uv.Doplnek, 8)
                                    End If
                                Else
                                    ' Other parts write only rows 10 and 12.
                                    If (Uv.Radek <> 10 And Uv.Radek <> 12) Then bVystoupit = False
                                End If

                                ' Columns 1-7 and 21-27 are dated "0101", and columns 8-14 and
                                ' 28-34 use the period end. Any other column leaves positions
                                ' 17-20 blank.
                                If (Uv.Sloupec > 0 And Uv.Sloupec < 8 Or Uv.Sloupec > 20 And Uv.Sloupec < 28) Then
                                    Mid(sRadek, 17, 4) = "0101"
                                ElseIf (Uv.Sloupec > 7 And Uv.Sloupec < 15 Or Uv.Sloupec > 27 And Uv.Sloupec < 35) Then
                                    Mid(sRadek, 17, 4) = _PosledniDen
                                End If
                                Mid(sRadek, 21, 8) = "99200020"
                                ' Column and row go, two digits each, into positions 84-87; a row
                                ' above 99 keeps only its last two digits.
                                Mid(sRadek, 84, 2) = Right(mNuly & Uv.Sloupec, 2)
                                Mid(sRadek, 86, 2) = Right(mNuly & Uv.Radek, 2)
                            Case 45, 49
                                Mid(sRadek, 9, 6) = "000000"
                                Mid(sRadek, 17, 4) = _PosledniDen
                                Mid(sRadek, 21, 8) = "99820020"

                                If (typVyk = 45) Then
                                    ' For type 45, part 700 columns 71-76 with rows 7000-7999 are
                                    ' written as row plus column: row 7012 and column 73 give
                                    ' "701273".
                                    If Uv.CastVykazu = 700 And Uv.Sloupec >= 71 And Uv.Sloupec <= 76 And Uv.Radek > 6999 And Uv.Radek < 8000 Then
                                        Mid(sRadek, 29, 6) = Right(mNuly & Uv.Radek, 4) & Right(mNuly & Uv.Sloupec, 2)
                                    ElseIf Uv.CastVykazu = 1000 And (Uv.Sloupec = 101 Or Uv.Sloupec = 102) Then
                                        If Uv.Sloupec = 101 Then
                                            Mid(sRadek, 29, 2) = "01"
                                        Else
                                            Mid(sRadek, 29, 2) = "02"
                                        End If
                                        ' Part 1000 takes the first two and the last four of the
                                        ' row's eight digits: row 12345678 gives "12" & "5678" =
                                        ' "125678". Column 101 or 102 supplies the prefix "01" or
                                        ' "02".
                                        Mid(sRadek, 31, 6) = Left(Format(Uv.Radek, "00000000"), 2) & Right(Format(Uv.Radek, "00000000"), 4)
                                    Else
                                        bVystoupit = False
                                    End If
                                ElseIf Uv.CastVykazu = 1000 And (Uv.Sloupec = 101 Or Uv.Sloupec = 102) Then
                                    If Uv.Sloupec = 101 Then
                                        Mid(sRadek, 29, 2) = "01"
                                    Else
                                        Mid(sRadek, 29, 2) = "02"
                                    End If
                                    Mid(sRadek, 31, 6) = Left(Format(Uv.Radek, "00000000"), 2) & Right(Format(Uv.Radek, "00000000"), 4)
                                Else
                                    bVystoupit = False
                                End If

                            Case 47
                                ' Type 47 writes only part 700, column 71 with no supplementary
                                ' value, and always uses column code "71".
                                If Uv.CastVykazu = 700 And Uv.Sloupec = 71 And Uv.Doplnek = 0 Then
                                    Mid(sRadek, 9, 6) = "000000"
                                    Mid(sRadek, 17, 4) = "0101"
                                    Mid(sRadek, 21, 8) = "99820020"
                                    Mid(sRadek, 29, 6) = Right(mNuly & Uv.Radek, 4) & "71"
                                Else
                                    bVystoupit = False
                                End If
                            Case 48
                                If Uv.CastVykazu = 1 Or Uv.CastVykazu = 3 Or Uv.CastVykazu = 5 Then
                                    Mid(sRadek, 9, 6) = "000000"
                                    ' The row number holds a date: row 20200315 becomes "20200315"
                                    ' and positions 17-20 get "15" & "03" = "1503".
                                    cstCis = Right(mNuly & Uv.Radek, 8)
                                    Mid(sRadek, 17, 4) = Right(cstCis, 2) & Mid(cstCis, 5, 2)
                                    Mid(sRadek, 21, 4) = "9998"
                                    cstCis = Right(mNuly & Uv.Doplnek, 8)
                                    Mid(sRadek, 29, 8) = cstCis
                                    ' Characters 5-6 of the eight-digit supplementary value are
                                    ' the group number; groups outside 10-79 are skipped.
                                    Dim sesp As Integer = CInt(Mid(cstCis, 5, 2))
                                    If sesp >= 10 And sesp < 50 Then
                                        Mid(sRadek, 25, 4) = "2228"
                                    ElseIf sesp >= 50 And sesp <= 79 Then
                                        Mid(sRadek, 25, 4) = "2231"
                                    Else
                                        bVystoupit = False
                                    End If
                                    ' The part number, 1, 3 or 5, is written as a single digit at
                                    ' position 43.
                                    Mid(sRadek, 43, 1) = CInt(Uv.CastVykazu)
                                Else
                                    bVystoupit = False
                                End If

                            Case 50, 60, 61, 63, 64
                                ' The types driven by the order table share the period-end date, a
                                ' zero action field and the column in positions 33-34.
                                Mid(sRadek, 17, 4) = _PosledniDen
                                Mid(sRadek, 9, 6) = "000000"
                                Mid(sRadek, 33, 2) = Right(mNuly & Uv.Sloupec, 2)
                                If typVyk = 50 Then
                                    Mid(sRadek, 21, 4) = "8861"
                                ElseIf typVyk = 60 Then
                                    Mid(sRadek, 21, 4) = "8801"
                                    If radek = 10 Or radek = 1090 Then 'pro radky 10 a 1090 se neplni VYD
                                        bVystoupit = False
                                    End If
                                ElseIf typVyk = 61 Then
                                    Mid(sRadek, 21, 4) = "8802"
                                Else
                                    Mid(sRadek, 21, 4) = "8803"

                                    ' Type 63 keeps only column 1, and type 64 only columns 1-4,
                                    ' even though the row may still get a table code.
                                    If typVyk = 63 Then
                                        If Uv.Sloupec <> 1 Then bVystoupit = False
                                    Else
                                        If Uv.Sloupec < 1 Or Uv.Sloupec > 4 Then bVystoupit = False
                                    End If

                                End If

                                ' Finds the table code for this row by moving the cursor forward
                                ' only. If the row equals the current entry, that entry is used;
                                ' if the row is higher, the cursor advances until it reaches or
                                ' passes it. A row lower than the current entry, or one missing
                                ' from the table, gets no code, but its record is still written.
                                Dim sNac As String = ""
                                If radek = poLeft Then
                                    sNac = Left(pPaskaProPoradi(poNad), 8)
                                ElseIf radek > poLeft Then
                                    Do While (poNad <= ro_ucto And poLeft < radek)
                                        poNad = poNad + 1
                                        ' Leaves the loop when the cursor passes the end of the
                                        ' table; poLeft then keeps the last row, so a higher row
                                        ' gets no code.
                                        If pPaskaProPoradi.Length - 1 < poNad Then Exit Do
                                        poLeft = CInt(Mid(pPaskaProPoradi(poNad), 9))
                                    Loop
                                    If poLeft = radek Then
                                        sNac = Left(pPaskaProPoradi(poNad), 8)
                                    End If
                                End If
                                If typVyk = 50 Then
                                    ' Type 50 fills positions 25-28 from the supplementary value,
                                    ' or with "5000" when it is zero. The table code then supplies
                                    ' only its last four characters: "11xx1100" gives "1100" at
                                    ' positions 29-32.
                                    If Uv.Doplnek = 0 Then
                                        Mid(sRadek, 25, 4) = "5000"
                                    Else
                                        Mid(sRadek, 25, 4) = Right(mNuly & Uv.Doplnek, 4)
                                    End If

                                    If Len(sNac) = 8 Then Mid(sRadek, 29, 4) = Right(sNac, 4)
                                    Mid(sRadek, 59, 1) = "+"

                                Else
                                    ' Without a matching entry, positions 25-32 stay blank.
                                    If Len(sNac) = 8 Then Mid(sRadek, 25, 8) = sNac
                                End If

                            Case 62
                                Mid(sRadek, 9, 6) = "000000"
                                Mid(sRadek, 17, 4) = _PosledniDen
                                Mid(sRadek, 21, 4) = "8804"

                                ' Only parts 104, 105, 110, 200, 300, 601-607, 700 and 800 are
                                ' written for type 62.
                                If (overitCast(cast) = False) Then
                                    bVystoupit = False
                                Else
                                    Mid(sRadek, 33, 2) = Right(mNuly & Uv.Sloupec, 2)
                                    Dim sNac As String = ""
                                    ' When the part changes, the cursor runs forward to the first
                                    ' entry whose part is at least the new one. If it overshoots,
                                    ' the table has no entries for this part and the row is
                                    ' skipped.
                                    If (cast <> pRadkuProVystup) Then
                                        Do While (poNad <= ro_ucto And pRadkuProVystup < cast)

                                            poNad = poNad + 1
                                            pRadkuProVystup = CInt(Mid(pPaskaProPoradi(poNad), 9, 3))
                                            poLeft = CInt(Mid(pPaskaProPoradi(poNad), 12))
                                        Loop
                                        ' A part that comes before the cursor's current part is
                                        ' also skipped, because the cursor never moves back.
                                        If (pRadkuProVystup > cast) Then
                                            bVystoupit = False
                                        End If
                                    End If

                                    If (bVystoupit) Then
                                        ' Within the part, the row is matched as for the other
                                        ' table-driven types, but the cursor never crosses into
                                        ' the next part.
                                        If (radek = poLeft) Then
                                            sNac = Left(pPaskaProPoradi(poNad), 8)
                                        ElseIf (radek > poLeft) Then
                                            Do While (poNad < ro_ucto And poLeft < radek)
                                                ' Stops at the last entry of the current part, so a
                                                ' higher row gets no code.
                                                If CInt(Mid(pPaskaProPoradi(poNad + 1), 9, 3)) <> pRadkuProVystup Then Exit Do
                                                poNad = poNad + 1
                                                poLeft = CInt(Mid(pPaskaProPoradi(poNad), 12))
                                            Loop
                                            If poLeft = radek Then
                                                sNac = Left(pPaskaProPoradi(poNad), 8)
                                            End If
                                        End If
                                        If Len(sNac) = 8 Then Mid(sRadek, 25, 8) = sNac
                                    End If
                                End If

                            Case 69
                                Mid(sRadek, 9, 6) = "000000"
                                Mid(sRadek, 17, 4) = "0101"
                                Mid(sRadek, 21, 8) = "99850050"
                                ' The row number, four digits, is followed by the two-digit unit
                                ' code: row 12 with code "05" gives "001205".
                                Mid(sRadek, 29, 6) = Right(mNuly & Uv.Radek, 4) & ZOD

                            Case 97
                                ' Type 97 keeps rows 500-599 in columns 1 or 2 and rows 600-699 in
                                ' column 1 only; each range gets its own code at positions 21-24.
                                If (radek >= 500 And radek <= 599 And (Uv.Sloupec = 1 Or Uv.Sloupec = 2)) Or _
                                    (radek >= 600 And radek <= 699 And Uv.Sloupec = 1) Then
                                    Mid(sRadek, 9, 6) = "000000"
                                    Mid(sRadek, 17, 4) = _PosledniDen
                                    If radek >= 500 And radek <= 599 Then
                                        Mid(sRadek, 21, 4) = "7782"
                                    Else
                                        Mid(sRadek, 21, 4) = "7781"
                                    End If
                                    ' The row number and the column are concatenated: row 512,
                                    ' column 1 gives "5121".
                                    Mid(sRadek, 25, 4) = radek & Uv.Sloupec
                                    Mid(sRadek, 29, 8) = Right(mNuly & Uv.Doplnek, 8)
                                Else
                                    bVystoupit = False
                                End If
                            Case Else
                                bVystoupit = False
                        End Select

                        ' Records marked as skipped in any branch are dropped here. A failed write
                        ' ends the report with False.
                        If (bVystoupit) Then
                            If (zapsatDoSouboru(sRadek) = False) Then
                                VystoupitVykaz = False
                                Exit Function
                            End If
                        End If
                    End If

                Next
            End If


            ' Type 62 adds the text attachments, loaded through the report's ID.
            If typVyk = 62 Then
                pe = -1
                If VykazTPList IsNot Nothing Then
                    VykazTPList = VykazTPList.Nacist(IdVY)
                    pe = VykazTPList.Count
                End If
                If pe > 0 Then
                    For vu = 0 To (pe - 1)
                        VykazTP = VykazTPList(vu)
                        bVystoupit = True

                        pPar = VykazTP.CastVykazu

                        ' Only parts 101-103, 106-109, 401-408 and 501-504 carry text.
                        If overitCastText(pPar) Then
                            ' Text records use the 95-character form, because the text runs from
                            ' position 37 to position 95.
                            sRadek = Right(mNuly & ic, 8) & Space(87)
                            DosaditRezimARad(sRadek)
                            Mid(sRadek, 17, 4) = _PosledniDen
                            Mid(sRadek, 21, 4) = "8804"
                            ' The part is turned into a four-character code: 103 gives "A300", 402
                            ' gives "D200" and 503 gives "E300".
                            Mid(sRadek, 25, 4) = vydatCastText(pPar)
                            ' Parts 101-103 and 106-109 leave the label blank.
                            If ((pPar > 100 And pPar < 104) Or (pPar > 105 And pPar < 110)) Then
                                sText = ""
                                Mid(sRadek, 29, 8) = Space(8)
                            ElseIf ((pPar > 400 And pPar < 409)) Then
                                ' Parts 401-408 first write a numeric record labelled "CISLO",
                                ' then reuse the same record labelled "TEXT". A decimal comma
                                ' becomes a dot, so 1234.5 gives "1234.50". Text written after the
                                ' label replaces the number from position 37 on.
                                sText = Format(VykazTP.HodnotaTis, "###0.00")
                                sText = Replace(sText, ",", ".")
                                Mid(sRadek, 29, 8) = "CISLO   "
                                Mid(sRadek, 37, Len(sText)) = sText
                                If zapsatDoSouboru(sRadek) = False Then VystoupitVykaz = False : Exit Function
                                sText = ""
                                Mid(sRadek, 29, 8) = "TEXT    "
                            Else
                                sText = ""
                                ' Other parts (501-504) get a label built from the item's
                                ' designation.
                                Mid(sRadek, 29, 8) = prevestOznaceniPolozkyNaIDUK(Trim(VykazTP.OznaceniUkazatele))
                            End If

                            cstCis = Trim(VykazTP.TextPrilohy)
                            ' poLeft and sl are reused here as the text length and the character
                            ' index.
                            poLeft = Len(cstCis)
                            For sl = 1 To poLeft
                                ' Control characters below code 32, such as line breaks, become
                                ' spaces so one attachment cannot break the record layout.
                                If Asc(Mid(cstCis, sl, 1)) < 32 Then Mid(cstCis, sl, 1) = " "
                            Next
                            sText = sText & cstCis

                            ' Long text is split into 59-character pieces numbered from 00001 in
                            ' positions 9-13. A text of 130 characters gives 59, 59 and 12
                            ' characters numbered 00001 to 00003. An empty text still writes one
                            ' record.
                            sl = 1
                            Do While (Len(sText) > 59)
                                Mid(sRadek, 9, 5) = Right(mNuly & sl, 5)
                                Mid(sRadek, 37, 59) = Left(sText, 59)
                                If zapsatDoSouboru(sRadek) = False Then VystoupitVykaz = False : Exit Function
                                sText = Mid(sText, 60)
                                sl = sl + 1
                            Loop
                            ' The last piece is padded with spaces to fill positions 37-95.
                            Mid(sRadek, 9, 5) = Right(mNuly & sl, 5)
                            Mid(sRadek, 37, 59) = Left(sText & Space(59), 59)
                            If zapsatDoSouboru(sRadek) = False Then VystoupitVykaz = False : Exit Function
                        End If
                    Next
                End If
            End If

            Dim rp As New RozpOpList
            Dim rpo As New RozpOp

            ' Type 45 finally writes one record per budget change returned for the unit and
            ' period.
            If typVyk = 45 Then
                pe = -1
                rp = rp.DejSeznamRozpOp(ic, _Rok, _Obdobi)
                For Each rpo In rp
                    sRadek = Right(mNuly & ic, 8) & Space(67)
                    sText = Right(mNuly & 10 * Int(rpo.Akce / 10), 6)
                    Mid(sRadek, 9, 6) = Mid(sText, 4) & Left(sText, 3)
                    DosaditRezimARad(sRadek)

                    ' The change date becomes DDMM: 15 March 2020 gives "20200315" and then
                    ' "1503".
                    sText = Format(rpo.DatumRo, "yyyyMMdd")
                    Mid(sRadek, 17, 4) = Right(sText, 2) & Mid(sText, 5, 2)
                    Mid(sRadek, 21, 4) = "9998"
                    If rpo.Sespol >= 10 And rpo.Sespol < 50 Then
                        Mid(sRadek, 25, 4) = "2228"
                    Else
                        Mid(sRadek, 25, 4) = "2231"
                    End If
                    sText = Right(mNuly & rpo.Od, 2) & Right(mNuly & rpo.Par, 2)
                    sText = sText & Right(mNuly & rpo.Sespol, 2) & Right(mNuly & rpo.Pol, 2)
                    Mid(sRadek, 29, 8) = sText
                    ' A Dd above 35 writes "T"; otherwise position 43 gets Dd minus 30, for
                    ' example 32 gives "2".
                    If rpo.Dd > 35 Then
                        sText = "T"
                    Else
                        sText = (rpo.Dd - 30).ToString
                    End If
                    Mid(sRadek, 43, 1) = sText

                    sText = Right(mNuly & rpo.Zazp, 3)
                    If rpo.Zazp < 1 Then
                        Mid(sRadek, 73, 3) = Space(3)
                    ElseIf rpo.Zazp < 100 Then
                        Mid(sRadek, 73, 3) = sText
                    Else
                        Mid(sRadek, 37, 3) = Mid(sText, 2) & Left(sText, 1)
                    End If

                    If rpo.ZR < 0 Then
                        Mid(sRadek, 45, 1) = "-"
                    ElseIf rpo.ZR > 0 Then
                        Mid(sRadek, 45, 1) = "+"
                    End If
                    Mid(sRadek, 46, 13) = CastkaDoVystupu(rpo.ZR)
                    Mid(sRadek, 60, 13) = mNuly
                    If (zapsatDoSouboru(sRadek) = False) Then VystoupitVykaz = False : Exit Function

                Next
            End If

            ' The output is recorded as an action on the report; it runs only after all records of
            ' every stage have been written.
            Vykaz.PridejAkciVykazu(AkceVykazu.EAkceVykazu.VýstupJASU, Vykaz.InterniCisloTypu, Date.MinValue)

            ' The count grows by one per completed report, across all units handled by this
            ' instance.
            _PocetVystoupenychVykazu += 1

            VystoupitVykaz = True
        Catch ex As Exception
            ' Every unexpected error becomes an exception with a Czech prefix, and the original is
            ' kept as the inner exception.
            Throw New Exception("Nastala chyba při výstupu JASU: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Writes one record to the current unit's data file and mirrors it into the print buffer. On
    ''' the first write after a unit has been assigned, it opens the file. Returns False after
    ''' showing any error in a message box.
    ''' </summary>
    Private Function zapsatDoSouboru(ByVal TRadek As String) As Boolean
        Dim st As String = ".zapsatDoSouboru"
        Try
            zapsatDoSouboru = False
            Dim sRadek As String = TRadek
            If _PrvniVykaz Then
                ' The file name comes from the record itself: its first eight characters are the
                ' zero-padded ICO, so "01234567" gives "01234567.01" in the output directory.
                Dim sSoubor As String = _AdresarProVystup & Left(sRadek, 8) & ".01"
                _File = FreeFile()
                ' The file is opened for Append, so a second run into the same directory adds to
                ' existing files instead of replacing them.
                FileOpen(_File, sSoubor, OpenMode.Append)
                If _VystoupeneSoubory.Contains(sSoubor) = False Then _VystoupeneSoubory.Add(sSoubor)
                _PrvniVykaz = False
            End If

            PrintLine(_File, sRadek)
            ' Every record written to a file also appears in the printout, in the same order.
            vyTisknout(sRadek)
            zapsatDoSouboru = True
            ' Marks the unit as having output, so closing it lists the ICO in the parameter file.
            _Vykaz = True

        Catch ex As Exception
            MsgBox(className & st & " - chyba: " & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Builds an eight-character label from a dotted designation. Labels starting with AKTIVA or
    ''' PASIVA get fixed values. Otherwise the first character of the first part goes to position 1,
    ''' the Roman numeral of the second part to position 2, and the third part as four digits to
    ''' positions 5-8. For example "B.III.12" gives "B3000012". Parts after the third are ignored.
    ''' </summary>
    Private Function prevestOznaceniPolozkyNaIDUK(ByVal aOznaceniPolozky As String) As String
        Dim sOznac As String = "00000000"

        If (UCase(Left(aOznaceniPolozky, 6)) = "AKTIVA") Then
            sOznac = "AKTI0000"
        ElseIf (UCase(Left(aOznaceniPolozky, 6)) = "PASIVA") Then
            sOznac = "PASI0000"
        Else
            Dim sl As Integer
            Dim x() As String = Split(aOznaceniPolozky, ".")

            For sl = 0 To UBound(x)
                If sl = 0 Then
                    Mid(sOznac, 1, 1) = Left(x(0) & "0", 1)
                ElseIf sl = 1 Then
                    ' Only the last digit of the Roman numeral's value is kept, so "X" (10) and
                    ' "XII" (12) put "0" and "2" in position 2.
                    Mid(sOznac, 2, 1) = Right(konverzeRimske(x(1)), 1)
                ElseIf sl = 2 Then
                    Mid(sOznac, 5, 4) = Right(Format(Val(x(2)), "0000"), 4)
                End If
            Next
        End If
        Return sOznac
    End Function

    Private Function konverzeRimske(ByVal rim As String) As String
        konverzeRimske = ""

        Select Case rim
            Case "I"
                konverzeRimske = "1"
            Case "II"
                konverzeRimske = "2"
            Case "III"
                konverzeRimske = "3"
            Case "IV"
                konverzeRimske = "4"
            Case "V"
                konverzeRimske = "5"
            Case "VI"
                konverzeRimske = "6"
            Case "VII"
                konverzeRimske = "7"
            Case "VIII"
                konverzeRimske = "8"
            Case "IX"
                konverzeRimske = "9"
            Case "X"
                konverzeRimske = "10"
            Case "XI"
                konverzeRimske = "11"
            Case "XII"
                konverzeRimske = "12"
            Case Else
                konverzeRimske = "0"
        End Select
    End Function

    ''' <summary>
    ''' Lists the parts of type 62 whose rows are written to the file.
    ''' </summary>
    Private Function overitCast(ByVal cv As Integer) As Boolean
        overitCast = False
        If (cv = 104) Then overitCast = True
        If (cv = 105) Then overitCast = True
        If (cv = 110) Then overitCast = True
        If (cv = 200) Then overitCast = True
        If (cv = 300) Then overitCast = True
        If (cv = 601) Then overitCast = True
        If (cv = 602) Then overitCast = True
        If (cv = 603) Then overitCast = True
        If (cv = 604) Then overitCast = True
        If (cv = 605) Then overitCast = True
        If (cv = 606) Then overitCast = True
        If (cv = 607) Then overitCast = True
        If (cv = 700) Then overitCast = True
        If (cv = 800) Then overitCast = True
    End Function

    ''' <summary>
    ''' Lists the attachment parts of type 62 whose texts are written: 101-103, 106-109, 401-408 and
    ''' 501-504.
    ''' </summary>
    Private Function overitCastText(ByVal cv As Integer) As Boolean
        overitCastText = False
        If ((cv > 100 And cv < 104) Or (cv > 105 And cv < 110)) Then overitCastText = True
        If ((cv > 400 And cv < 409)) Then overitCastText = True
        If ((cv > 500 And cv < 505)) Then overitCastText = True
    End Function

    ''' <summary>
    ''' Turns a three-digit part into a four-character code: the first digit picks A (1), D (4) or E
    ''' (5), followed by the last digit and "00", so 107 gives "A700". Any other first digit or
    ''' length gives an empty string.
    ''' </summary>
    Private Function vydatCastText(ByVal cv As Integer) As String
        vydatCastText = ""
        Dim sCv As String = CStr(cv)
        If (Len(sCv) = 3) Then
            If (Left(sCv, 1) = "1") Then
                vydatCastText = "A"
            ElseIf (Left(sCv, 1) = "4") Then
                vydatCastText = "D"
            ElseIf (Left(sCv, 1) = "5") Then
                vydatCastText = "E"
            End If

            If (vydatCastText <> "") Then vydatCastText = vydatCastText & Right(sCv, 1) & "00"
        End If
    End Function

    ''' <summary>
    ''' Same mapping as vydatCastText: 402 gives "D200", and numbers that are not three digits, or
    ''' that start with another digit, give an empty string.
    ''' </summary>
    Private Function vydatCastOznac(ByVal cv As Integer) As String
        vydatCastOznac = ""
        Dim sCv As String = CStr(cv)
        If (Len(sCv) = 3) Then
            If (Left(sCv, 1) = "1") Then
                vydatCastOznac = "A"
            ElseIf (Left(sCv, 1) = "4") Then
                vydatCastOznac = "D"
            ElseIf (Left(sCv, 1) = "5") Then
                vydatCastOznac = "E"
            End If

            If (vydatCastOznac <> "") Then vydatCastOznac = vydatCastOznac & Right(sCv, 1) & "00"
        End If
    End Function

    ''' <summary>
    ''' Closes the parameter file and ends the printout with a form feed. It needs to run after the
    ''' last unit has been closed with MajitelRUV = Nothing, so that unit's ICO is already listed.
    ''' Returns True on success; an error is shown in a message box.
    ''' </summary>
    Public Function Dokoncit(ByRef aVymazatDBPom As Boolean) As Boolean
        Dim st As String = ".Dokoncit"
        Try
            FileClose(_FileParm)
            vyTisknout("*") 'FF
            Dokoncit = True
        Catch ex As Exception
            MsgBox(className & st & " - chyba: " & ex.ToString)
        End Try
    End Function
End Class
