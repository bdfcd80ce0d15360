' Loads two kinds of incoming statement into the database: a PAP summary statement split into
' numbered parts, and a PAP10 detail statement made of rows. Each loader first saves the statement
' header through UlozNovouHlavickuVykazu and stops if the returned id is negative. It then wraps
' that id in a UcetniVykaz and passes each accepted cell to ZapisHodnotuVykazu, keyed by a section
' code, an account number and a column. The summary loader logs problems to _JmenoSouboruLogu and
' returns False, naming the part being read through the shared _JmenoCastiVykazuProLog field. The
' PAP10 loader throws an exception carrying a row description and leaves its handling to the
' caller.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox79
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.Win32Api
Imports Syvafen.Fenix.SpolecneKlient.Database
Imports Syvafen.Fenix.SpolecneKlient.Database._CastecneTpkSqlExpressions
Imports Syvafen.Fenix.SpolecneKlient.FileSystem
Imports Syvafen.Fenix.SpolecneKlient.Commons
Imports System.Data.SqlClient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.UcetniVykaz._StoredProcedures

Partial Public Class NahravacVykazu

	''' <summary>
	''' Reads parts Cast1 to Cast8 in order and writes each part under its own section code, 100 for
	''' Cast1 up to 800 for Cast8. Returns False on the first structural problem, and True only
	''' after every present part has been written.
	''' </summary>
	Friend Shared Function PapSouhrNaplnit_Balicek50(objVykazu As Inbox50.VykazPAPSouhrn, typHodnoty As UcetniVykaz.EHodnotaUkazatele, rok As Short, obdobi As Short) As Boolean
		' Shared by parts 2 to 8; FmtUcetTry assigns it before every write that uses it.
		Dim ucet As Integer
		Try
			With objVykazu
				' Parts 1 to 3 are mandatory and must be non-empty, while parts 4 to 8 may be
				' missing and are then skipped.
				If Not (.Cast1 IsNot Nothing AndAlso .Cast1.Length > 0 AndAlso .Cast2 IsNot Nothing AndAlso .Cast2.Length > 0 AndAlso .Cast3 IsNot Nothing AndAlso .Cast3.Length > 0) Then
					FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Chybná struktura výkazu VykazPAPSouhrn, chybí některá z částí 1 - 3.", True)
					Return False
				End If

				' This shared field is set before each part so the Catch block can name the part
				' that failed. It is cleared on both the success exit and the exception exit.
				_JmenoCastiVykazuProLog = "VykazHlavicka"
				Dim idVykazu As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAP_S, rok, obdobi, typHodnoty)
				If idVykazu < 0 Then
					Return False
				End If
				Dim vykaz As New UcetniVykaz(idVykazu)

				_JmenoCastiVykazuProLog = "Cast1"
				' The row parameter is typed Object, so its property access is late bound, and the
				' same validator can serve row types that expose these members. A row passes only
				' with a numeric item number and at least one non-null column.
				Dim validujCast1 As Func(Of Object, Boolean) = Function(row As Object)
																	 If IsInboxStringAsNumericValid(row.PolozkaCislo) AndAlso (row.Sloupec01 IsNot Nothing Or row.Sloupec02 IsNot Nothing Or row.Sloupec03 IsNot Nothing Or row.Sloupec04 IsNot Nothing) Then
																		 Return True
																	 Else
																		 FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Chybná struktura nebo hodnoty ve výkazu VykazPAPSouhrn v části " & row.GetType().Name, True)
																		 Return False
																	 End If
																 End Function
				If .Cast1 IsNot Nothing AndAlso .Cast1.Length > 0 Then
					' Null rows are skipped silently. The first invalid row ends the load with
					' False, and rows before it have already been handed to ZapisHodnotuVykazu.
					For Each radek As Inbox50.Cast1RadekType In .Cast1
						If radek IsNot Nothing Then
							If validujCast1(radek) Then
								If radek.Sloupec01 IsNot Nothing Then
									' The written column number matches the source column
									' (Sloupec01 gives 1). FmtUcet has no failure branch here, so
									' a bad item number can only surface as an exception caught
									' below.
									vykaz.ZapisHodnotuVykazu(radek.Sloupec01.Value, typHodnoty, 100, FmtUcet(radek.PolozkaCislo.Value, 5), 1, 0, " ", " ", " ", Nothing, Nothing)
								End If
								If radek.Sloupec02 IsNot Nothing Then
									vykaz.ZapisHodnotuVykazu(radek.Sloupec02.Value, typHodnoty, 100, FmtUcet(radek.PolozkaCislo.Value, 5), 2, 0, " ", " ", " ", Nothing, Nothing)
								End If
								If radek.Sloupec03 IsNot Nothing Then
									vykaz.ZapisHodnotuVykazu(radek.Sloupec03.Value, typHodnoty, 100, FmtUcet(radek.PolozkaCislo.Value, 5), 3, 0, " ", " ", " ", Nothing, Nothing)
								End If
								If radek.Sloupec04 IsNot Nothing Then
									vykaz.ZapisHodnotuVykazu(radek.Sloupec04.Value, typHodnoty, 100, FmtUcet(radek.PolozkaCislo.Value, 5), 4, 0, " ", " ", " ", Nothing, Nothing)
								End If
							Else
								Return False
							End If
						End If
					Next
				End If

				_JmenoCastiVykazuProLog = "Cast2"
				' Accepts a row only with a numeric item number and at least one of columns 5 and
				' 6.
				Dim validujCast2 As Func(Of Object, Boolean) = Function(row As Object)
																	 If IsInboxStringAsNumericValid(row.PolozkaCislo) AndAlso (row.Sloupec05 IsNot Nothing Or row.Sloupec06 IsNot Nothing) Then
																		 Return True
																	 Else
																		 FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Chybná struktura nebo hodnoty ve výkazu VykazPAPSouhrn v části " & row.GetType().Name, True)
																		 Return False
																	 End If
																 End Function
				If .Cast2 IsNot Nothing AndAlso .Cast2.Length > 0 Then
					For Each radek As Inbox50.Cast2RadekType In .Cast2
						If radek IsNot Nothing Then
							If validujCast2(radek) Then
								' Parts 2 and 3 format the item number with width 2, unlike the
								' width 5 used elsewhere. A formatting failure returns False
								' without writing a log entry.
								If FmtUcetTry(radek.PolozkaCislo.Value, 2, ucet) Then
									If radek.Sloupec05 IsNot Nothing Then
										vykaz.ZapisHodnotuVykazu(radek.Sloupec05.Value, typHodnoty, 200, ucet, 5, 0, " ", " ", " ", Nothing, Nothing)
									End If
									If radek.Sloupec06 IsNot Nothing Then
										vykaz.ZapisHodnotuVykazu(radek.Sloupec06.Value, typHodnoty, 200, ucet, 6, 0, " ", " ", " ", Nothing, Nothing)
									End If
								Else
									Return False
								End If
							Else
								Return False
							End If
						End If
					Next
				End If

				_JmenoCastiVykazuProLog = "Cast3"
				If .Cast3 IsNot Nothing AndAlso .Cast3.Length > 0 Then
					For Each radek As Inbox50.Cast3RadekType In .Cast3
						If radek IsNot Nothing Then
							' Cast3 rows reuse validujCast2 through late binding and differ from
							' Cast2 only in section code 300.
							If validujCast2(radek) Then
								If FmtUcetTry(radek.PolozkaCislo.Value, 2, ucet) Then
									If radek.Sloupec05 IsNot Nothing Then
										vykaz.ZapisHodnotuVykazu(radek.Sloupec05.Value, typHodnoty, 300, ucet, 5, 0, " ", " ", " ", Nothing, Nothing)
									End If
									If radek.Sloupec06 IsNot Nothing Then
										vykaz.ZapisHodnotuVykazu(radek.Sloupec06.Value, typHodnoty, 300, ucet, 6, 0, " ", " ", " ", Nothing, Nothing)
									End If
								Else
									Return False
								End If
							Else
								Return False
							End If
						End If
					Next
				End If

				_JmenoCastiVykazuProLog = "Cast4"
				' Requires a numeric item number and change type but not Castka. A row whose
				' Castka is null therefore passes validation yet writes nothing.
				Dim validujCast4 As Func(Of Object, Boolean) = Function(row As Object)
																	 If IsInboxStringAsNumericValid(row.PolozkaCislo) AndAlso IsInboxStringAsNumericValid(row.ZmenaTyp) Then
																		 Return True
																	 Else
																		 FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Chybná struktura nebo hodnoty ve výkazu VykazPAPSouhrn v části " & row.GetType().Name, True)
																		 Return False
																	 End If
																 End Function
				If .Cast4 IsNot Nothing AndAlso .Cast4.Length > 0 Then
					For Each radek As Inbox50.Cast4RadekType In .Cast4
						If radek IsNot Nothing Then
							If validujCast4(radek) Then
								If FmtUcetTry(radek.PolozkaCislo.Value, 5, ucet) Then
									If radek.Castka IsNot Nothing Then
										' The column comes from ZmenaTyp rather than a fixed
										' number. For example, ZmenaTyp "3" with Castka 150 writes
										' 150 into section 400, column 3.
										vykaz.ZapisHodnotuVykazu(radek.Castka.Value, typHodnoty, 400, ucet, CShort(radek.ZmenaTyp.Value), 0, " ", " ", " ", Nothing, Nothing)
									End If
								Else
									Return False
								End If
							Else
								Return False
							End If
						End If
					Next
				End If

				_JmenoCastiVykazuProLog = "Cast5"
				If .Cast5 IsNot Nothing AndAlso .Cast5.Length > 0 Then
					For Each radek As Inbox50.Cast5RadekType In .Cast5
						If radek IsNot Nothing Then
							' Parts 5 to 8 repeat the Cast4 logic with the same validator and
							' differ only in section codes 500 to 800.
							If validujCast4(radek) Then
								If FmtUcetTry(radek.PolozkaCislo.Value, 5, ucet) Then
									If radek.Castka IsNot Nothing Then
										vykaz.ZapisHodnotuVykazu(radek.Castka.Value, typHodnoty, 500, ucet, CShort(radek.ZmenaTyp.Value), 0, " ", " ", " ", Nothing, Nothing)
									End If
								Else
									Return False
								End If
							Else
								Return False
							End If
						End If
					Next
				End If

				_JmenoCastiVykazuProLog = "Cast6"
				If .Cast6 IsNot Nothing AndAlso .Cast6.Length > 0 Then
					For Each radek As Inbox50.Cast6RadekType In .Cast6
						If radek IsNot Nothing Then
							If validujCast4(radek) Then
								If FmtUcetTry(radek.PolozkaCislo.Value, 5, ucet) Then
									If radek.Castka IsNot Nothing Then
										vykaz.ZapisHodnotuVykazu(radek.Castka.Value, typHodnoty, 600, ucet, CShort(radek.ZmenaTyp.Value), 0, " ", " ", " ", Nothing, Nothing)
									End If
								Else
									Return False
								End If
							Else
								Return False
							End If
						End If
					Next
				End If

				_JmenoCastiVykazuProLog = "Cast7"
				If .Cast7 IsNot Nothing AndAlso .Cast7.Length > 0 Then
					For Each radek As Inbox50.Cast7RadekType In .Cast7
						If radek IsNot Nothing Then
							If validujCast4(radek) Then
								If FmtUcetTry(radek.PolozkaCislo.Value, 5, ucet) Then
									If radek.Castka IsNot Nothing Then
										vykaz.ZapisHodnotuVykazu(radek.Castka.Value, typHodnoty, 700, ucet, CShort(radek.ZmenaTyp.Value), 0, " ", " ", " ", Nothing, Nothing)
									End If
								Else
									Return False
								End If
							Else
								Return False
							End If
						End If
					Next
				End If

				_JmenoCastiVykazuProLog = "Cast8"
				If .Cast8 IsNot Nothing AndAlso .Cast8.Length > 0 Then
					For Each radek As Inbox50.Cast8RadekType In .Cast8
						If radek IsNot Nothing Then
							If validujCast4(radek) Then
								If FmtUcetTry(radek.PolozkaCislo.Value, 5, ucet) Then
									If radek.Castka IsNot Nothing Then
										vykaz.ZapisHodnotuVykazu(radek.Castka.Value, typHodnoty, 800, ucet, CShort(radek.ZmenaTyp.Value), 0, " ", " ", " ", Nothing, Nothing)
									End If
								Else
									Return False
								End If
							Else
								Return False
							End If
						End If
					Next
				End If
			End With
		Catch ex As Exception
			' Any exception in any part, including late-bound member errors from the validators,
			' ends up here and is logged with the current part name.
			Dim zprava As String = "Problém při načítání výkazu VykazPAPSouhrn v části " & _JmenoCastiVykazuProLog & " : " & vbCrLf & ex.Message
			FileWriter.PripojDoSouboru(_JmenoSouboruLogu, zprava, True)
			_JmenoCastiVykazuProLog = ""
			Return False
		End Try
		_JmenoCastiVykazuProLog = ""
		Return True
	End Function

	''' <summary>
	''' Loads a PAP10 detail statement into section 1000, one row at a time, with a partner and an
	''' optional contract number per row. It has no Try block, so every validation failure is thrown
	''' to the caller with a message naming the IČO, the compilation date and the row.
	''' </summary>
	Private Shared Function Pap10Naplnit_Balicek46(objVykazu As Inbox46.VykazPAPDetailP10, typHodnoty As UcetniVykaz.EHodnotaUkazatele, rok As Short, obdobi As Short) As Boolean
		' This is never set to False, so False is returned only when saving the header fails.
		Dim vysledek As Boolean = True
		With objVykazu
			Dim idVykazu As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAP10, rok, obdobi, typHodnoty)
			If idVykazu < 0 Then
				Return False
			End If
			Dim vykaz As New UcetniVykaz(idVykazu)
			' With no rows, only the header is saved and the result is True.
			If .Radek IsNot Nothing Then
				Dim popisRadku As String
				Dim partner As String = "000"
				Dim zakazka As String = " "
				Dim ucet As Integer = 0
				For i As Integer = 0 To .Radek.Length - 1
					' Reset for each row so one row's contract number does not carry over to the
					' next.
					zakazka = " "
					With .Radek(i)
						' Row numbers in the message are 1-based, so i = 0 is reported as row 1.
						popisRadku = "Ve výkazu PAP10 pro IČO " & objVykazu.VykazHlavicka.SubjektICO.Value & " sestaveném " & CStr(objVykazu.VykazHlavicka.DatumSestaveni.Value) & " v řádku " & (i + 1).ToString() & " "
						If TestInboxStringObjectValue(.PolozkaCislo, True) Then
							popisRadku = popisRadku & "(položka " & .PolozkaCislo.Value & ") "
							ucet = FmtUcet(.PolozkaCislo.Value, 5)
							' An empty result means no partner was given and the row is rejected
							' below. A non-empty partner must still pass
							' JePripustnaHodnotaPartnera for the statement year.
							partner = dejPartneryIdentifikace_Inbox46(.PartnerAktivaPasiva, "")
							If partner <> "" Then
								If vykaz.JePripustnaHodnotaPartnera(rok, partner, True) Then
									' The three checks run in sequence and each overwrites the
									' last. A Vestnik number therefore beats a Profil number,
									' which beats a NEN number, and with none present the value
									' stays " ".
									If TestInboxStringObjectValue(.VerejnaZakazkaCisloEvidencniNEN, True) Then
										zakazka = FormatVerejnaZakazkaEtrzisteNEN(.VerejnaZakazkaCisloEvidencniNEN.Value)
									End If
									If TestInboxStringObjectValue(.VerejnaZakazkaCisloEvidencniProfil, True) Then
										zakazka = .VerejnaZakazkaCisloEvidencniProfil.Value
									End If
									If TestInboxStringObjectValue(.VerejnaZakazkaCisloEvidencniVestnik, True) Then
										zakazka = .VerejnaZakazkaCisloEvidencniVestnik.Value
									End If
									' All four columns are checked before any write, so a row
									' missing one column writes none of its values.
									If .Sloupec01 Is Nothing Then
										Throw New Exception(popisRadku & "není zadán povinný údaj ""Sloupec01"" - nahrávání výkazu je přerušeno!")
									End If
									If .Sloupec02 Is Nothing Then
										Throw New Exception(popisRadku & "není zadán povinný údaj ""Sloupec02"" - nahrávání výkazu je přerušeno!")
									End If
									If .Sloupec03 Is Nothing Then
										Throw New Exception(popisRadku & "není zadán povinný údaj ""Sloupec03"" - nahrávání výkazu je přerušeno!")
									End If
									If .Sloupec04 Is Nothing Then
										Throw New Exception(popisRadku & "není zadán povinný údaj ""Sloupec04"" - nahrávání výkazu je přerušeno!")
									End If
									' Each of the four columns is stored under the same account,
									' partner and contract number, differing only in column index
									' 1 to 4.
									vykaz.ZapisHodnotuVykazu(.Sloupec01.Value, typHodnoty, 1000, ucet, 1, 0, partner, " ", zakazka, Nothing, Nothing)
									vykaz.ZapisHodnotuVykazu(.Sloupec02.Value, typHodnoty, 1000, ucet, 2, 0, partner, " ", zakazka, Nothing, Nothing)
									vykaz.ZapisHodnotuVykazu(.Sloupec03.Value, typHodnoty, 1000, ucet, 3, 0, partner, " ", zakazka, Nothing, Nothing)
									vykaz.ZapisHodnotuVykazu(.Sloupec04.Value, typHodnoty, 1000, ucet, 4, 0, partner, " ", zakazka, Nothing, Nothing)
								Else
									Throw New Exception(popisRadku & "je zadána nepřípustná hodnota partnera aktiv/pasiv " & partner & " - nahrávání výkazu je přerušeno!")
								End If
							Else
								Throw New Exception(popisRadku & "není zadán partner aktiv/pasiv - nahrávání výkazu je přerušeno!")
							End If
						Else
							Throw New Exception(popisRadku & "není zadán název položky - nahrávání výkazu je přerušeno!")
						End If
					End With
				Next
			End If
		End With
		Return vysledek
	End Function

End Class
