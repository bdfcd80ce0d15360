''' <summary>
''' Checks the people named in a report header: which roles a report type requires, and whether the
''' contact person, the person filling in and the person checking have a valid name, email and
''' phone. Header-based functions take the person from the header and pass its three values to the
''' string-based checks. Those checks return the first failure in a fixed order: empty, incomplete,
''' bad email, bad phone. A missing header or person gives the same result as a person whose fields
''' are all empty.
''' </summary>
Friend Class KontrolaVykazu
    ''' <summary>
    ''' VseVPoradku is an alias of OK, and both are 0. PrazdnaKontaktniOsoba follows as 1, because
    ''' numbering continues from the alias.
    ''' </summary>
    Enum EVysledekKontrolyVykazu
        OK
        VseVPoradku = OK
        PrazdnaKontaktniOsoba
        NekompletniKontaktniOsoba
        SpatnyFormatEmailu
        SpatnyFormatTelefonu
    End Enum


    ''' <summary>
    ''' Accepts an optional TE or FX prefix, then an optional international prefix of 00 or + with
    ''' one to three digits, then nine digits. Only the start is anchored, so anything after the
    ''' nine digits is not checked: "123456789", "+420123456789" and "123456789x" all match.
    ''' </summary>
    Friend Const XSD_TELEFON_REGEX As String = "^(TE|FX)?(([0]{2}|[+])([0-9]{1,3}))?[0-9]{9}"

    ''' <summary>
    ''' The listed types require a contact person in any year. FIN requires one only from 2026, so
    ''' FIN with Rok 2025 gives False and with 2026 gives True. Every other type gives False.
    ''' </summary>
    Friend Shared Function JeKontaktniOsobaVyzadovana(interniCisloTypu As TypVykazu.EOznaceniTypu, Rok As Short) As Boolean
        Select Case interniCisloTypu
            Case TypVykazu.EOznaceniTypu.SEZK, _
                 TypVykazu.EOznaceniTypu.PAP, _
                   TypVykazu.EOznaceniTypu.PAP_S, _
                   TypVykazu.EOznaceniTypu.PAP10, _
                   TypVykazu.EOznaceniTypu.PAP11, _
                   TypVykazu.EOznaceniTypu.PAP12, _
                   TypVykazu.EOznaceniTypu.PAP13, _
                   TypVykazu.EOznaceniTypu.PAPR, _
                   TypVykazu.EOznaceniTypu.PAPr14, _
                   TypVykazu.EOznaceniTypu.PAPr15, _
                   TypVykazu.EOznaceniTypu.PAPr16, _
                   TypVykazu.EOznaceniTypu.PAPr17, _
                 TypVykazu.EOznaceniTypu.PKP, _
                 TypVykazu.EOznaceniTypu.PKZ, _
                 TypVykazu.EOznaceniTypu.PKZ_V
                Return True
            Case TypVykazu.EOznaceniTypu.FIN
                If Rok >= 2026 Then
                    Return True
                Else
                    Return False
                End If
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Only PAPr15, PAPr16 and PAPr17 require the person filling in. LIKPAP has its own case but
    ''' returns False, like every other type.
    ''' </summary>
    Friend Shared Function JeOsobaVyplnujiciVyzadovana(interniCisloTypu As TypVykazu.EOznaceniTypu) As Boolean
        Select Case interniCisloTypu
            Case TypVykazu.EOznaceniTypu.PAPr15, _
                 TypVykazu.EOznaceniTypu.PAPr16, _
                 TypVykazu.EOznaceniTypu.PAPr17
                Return True
            Case TypVykazu.EOznaceniTypu.LIKPAP
                Return False
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Lists the same three types as JeOsobaVyplnujiciVyzadovana, but separately, so a type added
    ''' to one list must also be added to the other if both roles apply.
    ''' </summary>
    Friend Shared Function JeOsobaKontrolujiciVyzadovana(interniCisloTypu As TypVykazu.EOznaceniTypu) As Boolean
        Select Case interniCisloTypu
            Case TypVykazu.EOznaceniTypu.PAPr15, _
                 TypVykazu.EOznaceniTypu.PAPr16, _
                 TypVykazu.EOznaceniTypu.PAPr17
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' A null or empty value returns False without calling Mailer.VerifyEmailAddress; any other
    ''' value is judged by that call.
    ''' </summary>
    Friend Shared Function JeKontaktniOsobaEmailPlatny(email As String) As Boolean
        Dim jePlatny As Boolean = False
        If Not String.IsNullOrEmpty(email) Then
            jePlatny = SpolecneKlient.Mailer.VerifyEmailAddress(email)
        End If
        Return jePlatny
    End Function

    Friend Shared Function JeKontaktniOsobaTelefonPlatny(telefon As String) As Boolean
        Dim jePlatny As Boolean = False
        If Not String.IsNullOrEmpty(telefon) Then
            jePlatny = System.Text.RegularExpressions.Regex.IsMatch(telefon, XSD_TELEFON_REGEX)
        End If
        Return jePlatny
    End Function

    ''' <summary>
    ''' Complete means all three values are non-empty, and a value of only spaces counts as filled
    ''' in.
    ''' </summary>
    Friend Shared Function JeKontaktniOsobaVykazuKompletni(jmeno As String, email As String, telefon As String) As Boolean
        Dim jeVyplnena As Boolean = False
        If Not String.IsNullOrEmpty(jmeno) And Not String.IsNullOrEmpty(email) And Not String.IsNullOrEmpty(telefon) Then
            jeVyplnena = True
        End If
        Return jeVyplnena
    End Function

    ''' <summary>
    ''' True only when all three values are null or empty. A person with some values filled is
    ''' neither empty nor complete, which KontrolaKontaktniOsobaVykazu reports as
    ''' NekompletniKontaktniOsoba.
    ''' </summary>
    Friend Shared Function JeKontaktniOsobaVykazuPrazdna(jmeno As String, email As String, telefon As String) As Boolean
        Dim jePrazdna As Boolean = False
        If String.IsNullOrEmpty(jmeno) And String.IsNullOrEmpty(email) And String.IsNullOrEmpty(telefon) Then
            jePrazdna = True
        End If
        Return jePrazdna
    End Function

    Friend Shared Function JeKontaktniOsobaVykazuKompletni(osobaKontaktni As Csuis.Base.IOsobaKontaktni) As Boolean
        Dim jeVyplnena As Boolean = False
        If osobaKontaktni IsNot Nothing Then
            If Not String.IsNullOrEmpty(osobaKontaktni.JmenoValue) And Not String.IsNullOrEmpty(osobaKontaktni.EmailValue) And Not String.IsNullOrEmpty(osobaKontaktni.TelefonValue) Then
                jeVyplnena = True
            End If
        End If
        Return jeVyplnena
    End Function

    ''' <summary>
    ''' A responsible person needs only a name and a phone, because email is not part of
    ''' completeness here. A null person returns False.
    ''' </summary>
    Friend Shared Function JeOdpovednaOsobaVykazuKompletni(osobaOdpovedna As Csuis.Base.IOsobaOdpovedna) As Boolean
        Dim jeVyplnena As Boolean = False
        If osobaOdpovedna IsNot Nothing Then
            If Not String.IsNullOrEmpty(osobaOdpovedna.JmenoValue) And Not String.IsNullOrEmpty(osobaOdpovedna.TelefonValue) Then
                jeVyplnena = True
            End If
        End If
        Return jeVyplnena
    End Function

    Friend Shared Function JeOdpovednaOsobaVykazuKompletni(jmeno As String, telefon As String) As Boolean
        Dim jeVyplnena As Boolean = False
        If Not String.IsNullOrEmpty(jmeno) And Not String.IsNullOrEmpty(telefon) Then
            jeVyplnena = True
        End If
        Return jeVyplnena
    End Function


    ''' <summary>
    ''' The checks run in a fixed order and the first failure is returned, so a person with both a
    ''' bad email and a bad phone gets SpatnyFormatEmailu. Example: name "A" with an empty email and
    ''' an empty phone is not empty and not complete, so the result is NekompletniKontaktniOsoba. An
    ''' all-empty person gives PrazdnaKontaktniOsoba rather than OK.
    ''' </summary>
    Friend Shared Function KontrolaKontaktniOsobaVykazu(jmeno As String, email As String, telefon As String) As EVysledekKontrolyVykazu
        Dim vysledekKontrolyVykazu As EVysledekKontrolyVykazu = EVysledekKontrolyVykazu.OK
        If Not JeKontaktniOsobaVykazuPrazdna(jmeno, email, telefon) Then
            If JeKontaktniOsobaVykazuKompletni(jmeno, email, telefon) Then
                If JeKontaktniOsobaEmailPlatny(email) Then
                    If JeKontaktniOsobaTelefonPlatny(telefon) Then
                        vysledekKontrolyVykazu = EVysledekKontrolyVykazu.OK
                    Else
                        vysledekKontrolyVykazu = EVysledekKontrolyVykazu.SpatnyFormatTelefonu
                    End If
                Else
                    vysledekKontrolyVykazu = EVysledekKontrolyVykazu.SpatnyFormatEmailu
                End If
            Else
                vysledekKontrolyVykazu = EVysledekKontrolyVykazu.NekompletniKontaktniOsoba
            End If
        Else
            'Nemusi vyplnovat docasne vnitrniPredpisy
            vysledekKontrolyVykazu = EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba
        End If
        Return vysledekKontrolyVykazu
    End Function

    ''' <summary>
    ''' Returns PrazdnaKontaktniOsoba when the header or its contact person is Nothing, so the
    ''' result cannot tell a missing person from an all-empty one.
    ''' </summary>
    Friend Shared Function KontrolaKontaktniOsobaVykazu(hlavicka As Csuis.Base.IVykazHlavickaOsobaKontaktni) As EVysledekKontrolyVykazu
        Dim vysledekKontrolyVykazu As EVysledekKontrolyVykazu = EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba

        If hlavicka IsNot Nothing Then
            Dim osobaKontaktni As Csuis.Base.IOsobaKontaktni = hlavicka.GetOsobaKontaktni

            If osobaKontaktni IsNot Nothing Then
                vysledekKontrolyVykazu = KontrolaKontaktniOsobaVykazu(osobaKontaktni.JmenoValue, osobaKontaktni.EmailValue, osobaKontaktni.TelefonValue)
            End If
        End If

        Return vysledekKontrolyVykazu
    End Function

    ''' <summary>
    ''' Works like the header overload above, but reads the budget contact person from
    ''' GetOsobaKontaktniRozpocet.
    ''' </summary>
    Friend Shared Function KontrolaOsobaKontaktniRozpocetVykazu(hlavicka As Csuis.Base.IVykazHlavickaOsobaKontaktniRozpocet) As EVysledekKontrolyVykazu
        Dim vysledekKontrolyVykazu As EVysledekKontrolyVykazu = EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba

        If hlavicka IsNot Nothing Then
            Dim osobaKontaktni As Csuis.Base.IOsobaKontaktni = hlavicka.GetOsobaKontaktniRozpocet

            If osobaKontaktni IsNot Nothing Then
                vysledekKontrolyVykazu = KontrolaKontaktniOsobaVykazu(osobaKontaktni.JmenoValue, osobaKontaktni.EmailValue, osobaKontaktni.TelefonValue)
            End If
        End If

        Return vysledekKontrolyVykazu
    End Function

    ''' <summary>
    ''' Uses the same order as the contact-person check, with two differences: completeness needs
    ''' only a name and a phone, and the email is optional. A blank or whitespace-only email passes,
    ''' and any other email must be valid. Example: name "X", an empty email and phone "123456789"
    ''' give OK. Emptiness still looks at all three values, so a person with only an email is
    ''' incomplete, not empty.
    ''' </summary>
    Friend Shared Function KontrolaOdpovednaOsobaVykazu(jmeno As String, email As String, telefon As String) As EVysledekKontrolyVykazu
        Dim vysledekKontrolyVykazu As EVysledekKontrolyVykazu = EVysledekKontrolyVykazu.OK
        If Not JeKontaktniOsobaVykazuPrazdna(jmeno, email, telefon) Then
            If JeOdpovednaOsobaVykazuKompletni(jmeno, telefon) Then

                Dim emailDoKontroly As Boolean = False
                If String.IsNullOrWhiteSpace(email) Then
                    emailDoKontroly = True
                Else
                    emailDoKontroly = JeKontaktniOsobaEmailPlatny(email)
                End If

                If emailDoKontroly Then
                    If JeKontaktniOsobaTelefonPlatny(telefon) Then
                        vysledekKontrolyVykazu = EVysledekKontrolyVykazu.OK
                    Else
                        vysledekKontrolyVykazu = EVysledekKontrolyVykazu.SpatnyFormatTelefonu
                    End If
                Else
                    vysledekKontrolyVykazu = EVysledekKontrolyVykazu.SpatnyFormatEmailu
                End If
            Else
                vysledekKontrolyVykazu = EVysledekKontrolyVykazu.NekompletniKontaktniOsoba
            End If
        Else
            'Nemusi vyplnovat docasne vnitrniPredpisy
            vysledekKontrolyVykazu = EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba
        End If
        Return vysledekKontrolyVykazu
    End Function

    ''' <summary>
    ''' Checks the person filling in through KontrolaOdpovednaOsobaVykazu; a missing header or
    ''' person gives PrazdnaKontaktniOsoba.
    ''' </summary>
    Friend Shared Function KontrolaOsobaVyplnujiciVykazu(hlavicka As Csuis.Base.IVykazHlavickaOsobaOdpovedna) As EVysledekKontrolyVykazu
        Dim vysledekKontrolyVykazu As EVysledekKontrolyVykazu = EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba

        If hlavicka IsNot Nothing Then
            Dim osobaVyplnujici As Csuis.Base.IOsobaOdpovedna = hlavicka.GetOsobaVyplnujici

            If osobaVyplnujici IsNot Nothing Then
                vysledekKontrolyVykazu = KontrolaOdpovednaOsobaVykazu(osobaVyplnujici.JmenoValue, osobaVyplnujici.EmailValue, osobaVyplnujici.TelefonValue)
            End If
        End If

        Return vysledekKontrolyVykazu
    End Function

    ''' <summary>
    ''' Works like KontrolaOsobaVyplnujiciVykazu, but reads the checking person from
    ''' GetOsobaKontrolujici.
    ''' </summary>
    Friend Shared Function KontrolaOsobaKontrolujiciVykazu(hlavicka As Csuis.Base.IVykazHlavickaOsobaOdpovedna) As EVysledekKontrolyVykazu
        Dim vysledekKontrolyVykazu As EVysledekKontrolyVykazu = EVysledekKontrolyVykazu.PrazdnaKontaktniOsoba

        If hlavicka IsNot Nothing Then
            Dim osobaVyplnujici As Csuis.Base.IOsobaOdpovedna = hlavicka.GetOsobaKontrolujici

            If osobaVyplnujici IsNot Nothing Then
                vysledekKontrolyVykazu = KontrolaOdpovednaOsobaVykazu(osobaVyplnujici.JmenoValue, osobaVyplnujici.EmailValue, osobaVyplnujici.TelefonValue)
            End If
        End If

        Return vysledekKontrolyVykazu
    End Function
End Class
