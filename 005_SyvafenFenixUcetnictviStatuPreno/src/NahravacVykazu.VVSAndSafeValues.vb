Imports Syvafen.Fenix.SpolecneKlient


Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports System.Data.SqlClient

Partial Public Class NahravacVykazu

#Region "Vysvetleni ke smene uctovani ( plati pre uctovani v CZ )"

       ''' <summary>
       ''' Returns False only when the header cannot be saved; otherwise it returns True or throws.
       ''' Each of the three parts must be present, so a null CastI, CastII or CastIII aborts the
       ''' load.
       ''' </summary>
       Private Shared Function VVS_Naplnit_Balicek50(ByVal ObjVykazu As Csuis.Inbox50.VykazVysvetleniSkutecnosti, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean

           Dim sOznameniChyby As String = String.Empty

           Dim vyse0 As String = String.Empty
           Dim ok As Boolean = True 'Promenna ok si udrzuje informaci o tom, zda zapis vsech dat probehl v poradku
           Dim Podskupina As Int16 = 0

           With ObjVykazu

               ' A negative id means the header was not saved; nothing else has been written by
               ' this method yet, so it simply returns False.
               Dim iId = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.VVS, Rok, Obdobi, TypHodnoty)
               If iId < 0 Then Return False
               Dim oUV As New UcetniVykaz(iId)

               If .CastI IsNot Nothing Then
                   ' Rows are stored under subgroup 100 with row number i counted from 1, in fixed
                   ' columns 1 (item identifier), 2 (explained amount) and 3 (explanation text).
                   ' For example, the second element of CastI becomes row 2 of subgroup 100.
                   Podskupina = 100

                   For i = 1 To .CastI.Length

                       With .CastI(i - 1)
                           'Označení polozky:
                           If .PolozkaPodseskupeni IsNot Nothing Then
                               oUV.ZapisJinouHodnotuVykazu(CType(.PolozkaPodseskupeni, Csuis.Inbox50.IdentifikatorType).Value, Podskupina, i, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                           Else
                               'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                               sOznameniChyby = String.Format("Nekompletní struktura výkazu - chybí element ""PolozkaPodseskupeni"", Část I , řádek č. {0}", i)
                               ' The jump throws after the earlier rows of this part have already
                               ' been written, and nothing in this method removes them or the
                               ' saved header.
                               GoTo LabelLogovaniChyby
                           End If

                           If .CastkaVysvetlovana IsNot Nothing Then
                               ' The amount goes through ZapisHodnotuVykazu as a Finance value,
                               ' while the identifier and the explanation are stored as other
                               ' text.
                               oUV.ZapisHodnotuVykazu(CType(.CastkaVysvetlovana, Csuis.Inbox50.CenaType).Value, TypHodnoty, Podskupina, i, 2, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                           Else
                               'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                               sOznameniChyby = String.Format("Nekompletní struktura výkazu - chybí element ""CastkaVysvetlovana"", Část I, řádek č. {0}", i)
                               GoTo LabelLogovaniChyby
                           End If

                           If .Vysvetleni IsNot Nothing Then
                               oUV.ZapisJinouHodnotuVykazu(CType(.Vysvetleni, Csuis.Inbox50.TextType).Value, Podskupina, i, 3, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                           Else
                               'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                               sOznameniChyby = String.Format("Nekompletní struktura výkazu - chybí element ""Vysvetleni"", Část I, řádek č. {0}", i)
                               GoTo LabelLogovaniChyby
                           End If

                       End With
                   Next i
               Else
                   'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                   sOznameniChyby = "Nekompletní struktura výkazu - chybí element ""CastI"" !"
                   GoTo LabelLogovaniChyby

               End If


               If .CastII IsNot Nothing Then
                   Podskupina = 200

                   For i = 1 To .CastII.Length

                       With .CastII(i - 1)
                           'Označení polozky:
                           If .PolozkaPodseskupeni IsNot Nothing Then
                               oUV.ZapisJinouHodnotuVykazu(CType(.PolozkaPodseskupeni, Csuis.Inbox50.IdentifikatorType).Value, Podskupina, i, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                           Else
                               'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                               sOznameniChyby = String.Format("Nekompletní struktura výkazu - chybí element ""PolozkaPodseskupeni"", Část II , řádek č. {0}", i)
                               GoTo LabelLogovaniChyby
                           End If

                           If .CastkaVysvetlovana IsNot Nothing Then
                               oUV.ZapisHodnotuVykazu(CType(.CastkaVysvetlovana, Csuis.Inbox50.CenaType).Value, TypHodnoty, Podskupina, i, 2, 0, " ", " ", " ", UcetniVykaz.ETypJineHodnoty.Finance, "")
                           Else
                               'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                               sOznameniChyby = String.Format("Nekompletní struktura výkazu - chybí element ""CastkaVysvetlovana"", Část II, řádek č. {0}", i)
                               GoTo LabelLogovaniChyby
                           End If

                           If .Vysvetleni IsNot Nothing Then
                               oUV.ZapisJinouHodnotuVykazu(CType(.Vysvetleni, Csuis.Inbox50.TextType).Value, Podskupina, i, 3, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText, "", " ", " ", 0)
                           Else
                               'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                               sOznameniChyby = String.Format("Nekompletní struktura výkazu - chybí element ""Vysvetleni"", Část II, řádek č. {0}", i)
                               GoTo LabelLogovaniChyby
                           End If

                       End With
                   Next i
               Else
                   'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                   sOznameniChyby = "Nekompletní struktura výkazu - chybí element ""CastII"" !"
                   GoTo LabelLogovaniChyby

               End If


               If .CastIII IsNot Nothing Then
                   Podskupina = 300
                   ' A missing or blank comment is accepted silently; only the part III element
                   ' itself is required. The comment is stored with row and column 0.
                   If .CastIII.Komentar IsNot Nothing Then
                       If Not String.IsNullOrWhiteSpace(CType(.CastIII.Komentar, Csuis.Inbox50.TextType).Value) Then
                           oUV.ZapisTextyPrilohy(Podskupina, 0, 0, 0, "", CType(.CastIII.Komentar, Csuis.Inbox50.TextType).Value)
                       End If
                   End If
               Else
                   'Nemusim kontrolovat, tohle se da evidovat ve schematu XSD
                   sOznameniChyby = "Nekompletní struktura výkazu - chybí element ""CastIII"" !"
                   GoTo LabelLogovaniChyby

               End If

           End With

           Return ok

LabelLogovaniChyby:

           ' The message names the statement by the header's ICO and compilation date, which are
           ' read without a null check.
           Throw New Exception("Ve výkazu VVS pro IČO " & CType(CType(ObjVykazu.VykazHlavicka, Csuis.Inbox50.VykazHlavickaType).SubjektICO, Csuis.Inbox50.IdentifikatorType).Value & " sestaveném " & CType(CType(ObjVykazu.VykazHlavicka, Csuis.Inbox50.VykazHlavickaType).DatumSestaveni, Csuis.Inbox50.DatumType).Value & " byl zjištěn následující problém: " & vbCrLf & sOznameniChyby & vbCrLf & "Nahrávání výkazu je přerušeno!")

       End Function
#End Region


       ''' <summary>
       ''' Reads sourceValueObj.Value by late binding, so any object with a Value member works. A
       ''' null object, a missing Value member or a failed conversion all give defaultValue; for
       ''' example, a Value of "abc" returns 0.
       ''' </summary>
       Private Shared Function getSafeDecimal(ByVal sourceValueObj As Object, Optional ByVal defaultValue As Decimal = 0D) As Decimal
           If sourceValueObj Is Nothing Then Return defaultValue
           Try
               Return CDec(sourceValueObj.Value)
           Catch ex As Exception
               Return defaultValue
           End Try
       End Function

       ''' <summary>
       ''' Same pattern as getSafeDecimal, for strings; a null object returns defaultValue.
       ''' </summary>
       Private Shared Function getSafeString(ByVal sourceValueObj As Object, Optional ByVal defaultValue As String = "") As String
           If sourceValueObj Is Nothing Then Return defaultValue
           Try
               Return CStr(sourceValueObj.Value)
           Catch ex As Exception
               Return defaultValue
           End Try
       End Function
       ''' <summary>
       ''' Same pattern, for booleans: a Value of "True" or a non-zero number converts, while "yes"
       ''' makes CBool fail and returns defaultValue.
       ''' </summary>
       Private Shared Function getSafeBoolean(ByVal sourceValueObj As Object, Optional ByVal defaultValue As Boolean = False) As Boolean
           If sourceValueObj Is Nothing Then Return defaultValue
           Try
               Return CBool(sourceValueObj.Value)
           Catch ex As Exception
               Return defaultValue
           End Try
       End Function

       ''' <summary>
       ''' Try-style wrapper around FmtUcet. On failure it appends the exception message to the log
       ''' file and returns False, and ucetInt keeps the value the caller passed in because the
       ''' assignment never runs.
       ''' </summary>
       Private Shared Function FmtUcetTry(ByVal ucetStr As String, ByVal pocetMistAnalytiky As Short, ByRef ucetInt As Integer) As Boolean
           Try
               ucetInt = FmtUcet(ucetStr, pocetMistAnalytiky)
           Catch ex As Exception
               Global.Syvafen.Fenix.SpolecneKlient.FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Nepodařilo se dekódovat hodnotu účtu." & vbCrLf & ex.Message, True)
               Return False
           End Try
           Return True
       End Function
       
       ''' <summary>
       ''' True only when Value is non-empty, numeric and greater than zero. For example, "12" gives
       ''' True, while "0", "-3", "abc" or a null object give False. The argument is not changed
       ''' even though it is ByRef.
       ''' </summary>
       Private Shared Function IsInboxStringAsNumericValid(ByRef polozkaCislo As Object) As Boolean
           Dim vysled As Object = False
           'Pokud NEbylo cislo vyplneno:
           If polozkaCislo Is Nothing OrElse String.IsNullOrEmpty(polozkaCislo.Value) Then
               vysled = False
           ElseIf IsNumeric(polozkaCislo.Value) AndAlso Val(polozkaCislo.Value) > 0 Then
               vysled = True
           End If

           Return vysled
       End Function

   End Class
