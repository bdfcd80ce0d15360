' Delegates and argument classes of the proxy's Completed events that the generated files
' name and that no file held. Nothing reads their results, so each class keeps the call's
' results for the base class's error and cancel state only.
Namespace wsEzop

    Public Delegate Sub EzopAktivaceDokumentuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopAktivaceDokumentuCompletedEventArgs)

    Public Delegate Sub EzopAktualizovatCiselnikTypDokumentuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopAktualizovatCiselnikTypDokumentuCompletedEventArgs)

    Public Delegate Sub EzopConfirmedDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopConfirmedDocumentCompletedEventArgs)

    Public Delegate Sub EzopCtiDalsiPrilohuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiDalsiPrilohuCompletedEventArgs)

    Public Delegate Sub EzopCtiDalsiPrilohuDleUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiDalsiPrilohuDleUIDCompletedEventArgs)

    Public Delegate Sub EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompletedEventArgs)

    Public Delegate Sub EzopCtiDalsiPrilohuDleUIDsNazvemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiDalsiPrilohuDleUIDsNazvemCompletedEventArgs)

    Public Delegate Sub EzopCtiDalsiPrilohuSNazvemdleCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiDalsiPrilohuSNazvemdleCJCompletedEventArgs)

    Public Delegate Sub EzopCtiDalsiPrilohudleCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiDalsiPrilohudleCJCompletedEventArgs)

    Public Delegate Sub EzopCtiDalsiPrilohusNazvem2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiDalsiPrilohusNazvem2CompletedEventArgs)

    Public Delegate Sub EzopCtiDalsiPrilohusNazvemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiDalsiPrilohusNazvemCompletedEventArgs)

    Public Delegate Sub EzopCtiEKdleID2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiEKdleID2CompletedEventArgs)

    Public Delegate Sub EzopCtiEKdleID4CompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiEKdleID4CompletedEventArgs)

    Public Delegate Sub EzopCtiEKdleIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiEKdleIDCompletedEventArgs)

    Public Delegate Sub EzopCtiHlavniDokumentdleCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiHlavniDokumentdleCJCompletedEventArgs)

    Public Delegate Sub EzopCtiHlavniDokumentdleCJsNazvemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiHlavniDokumentdleCJsNazvemCompletedEventArgs)

    Public Delegate Sub EzopCtiObsahDokumentuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiObsahDokumentuCompletedEventArgs)

    Public Delegate Sub EzopCtiObsahSdruzenehoAdresareCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiObsahSdruzenehoAdresareCompletedEventArgs)

    Public Delegate Sub EzopCtiObsahSpisuVcetneOddiluCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiObsahSpisuVcetneOddiluCompletedEventArgs)

    Public Delegate Sub EzopCtiObsahSpisudleCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiObsahSpisudleCJCompletedEventArgs)

    Public Delegate Sub EzopCtiObsahSpisudleID2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiObsahSpisudleID2CompletedEventArgs)

    Public Delegate Sub EzopCtiObsahSpisudleIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiObsahSpisudleIDCompletedEventArgs)

    Public Delegate Sub EzopCtiOddilySpisuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiOddilySpisuCompletedEventArgs)

    Public Delegate Sub EzopCtiOddilySpisuDefCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiOddilySpisuDefCompletedEventArgs)

    Public Delegate Sub EzopCtiPocetDalsichPrilohCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiPocetDalsichPrilohCompletedEventArgs)

    Public Delegate Sub EzopCtiPocetDalsichPrilohdleCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiPocetDalsichPrilohdleCJCompletedEventArgs)

    Public Delegate Sub EzopCtiPocetPrilohSNazevemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiPocetPrilohSNazevemCompletedEventArgs)

    Public Delegate Sub EzopCtiPrilohuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiPrilohuCompletedEventArgs)

    Public Delegate Sub EzopCtiPrilohusNazvemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiPrilohusNazvemCompletedEventArgs)

    Public Delegate Sub EzopCtiSeznamSdruzenychAdresaruBezObsahuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiSeznamSdruzenychAdresaruBezObsahuCompletedEventArgs)

    Public Delegate Sub EzopCtiSeznamSdruzenychAdresaruCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiSeznamSdruzenychAdresaruCompletedEventArgs)

    Public Delegate Sub EzopCtiStavEKdleIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiStavEKdleIDCompletedEventArgs)

    Public Delegate Sub EzopCtiVecdleCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopCtiVecdleCJCompletedEventArgs)

    Public Delegate Sub EzopDokumentDoOddiluSpisuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopDokumentDoOddiluSpisuCompletedEventArgs)

    Public Delegate Sub EzopDokumentDoSpisuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopDokumentDoSpisuCompletedEventArgs)

    Public Delegate Sub EzopDokumentVyjmoutZOddiluSpisuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopDokumentVyjmoutZOddiluSpisuCompletedEventArgs)

    Public Delegate Sub EzopDokumentVyjmoutZeSpisuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopDokumentVyjmoutZeSpisuCompletedEventArgs)

    Public Delegate Sub EzopDoplnDatumDoruceniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopDoplnDatumDoruceniCompletedEventArgs)

    Public Delegate Sub EzopDotazNaWorkflowUzivateleCompletedEventHandler(ByVal sender As Object, ByVal e As EzopDotazNaWorkflowUzivateleCompletedEventArgs)

    Public Delegate Sub EzopEditPocetListuAPrilohCompletedEventHandler(ByVal sender As Object, ByVal e As EzopEditPocetListuAPrilohCompletedEventArgs)

    Public Delegate Sub EzopEditSlozkaPoznamkaCompletedEventHandler(ByVal sender As Object, ByVal e As EzopEditSlozkaPoznamkaCompletedEventArgs)

    Public Delegate Sub EzopEditSlozkaVecCompletedEventHandler(ByVal sender As Object, ByVal e As EzopEditSlozkaVecCompletedEventArgs)

    Public Delegate Sub EzopEditTypDokumentuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopEditTypDokumentuCompletedEventArgs)

    Public Delegate Sub EzopEditTypDokumentuNastavSpisZnakCompletedEventHandler(ByVal sender As Object, ByVal e As EzopEditTypDokumentuNastavSpisZnakCompletedEventArgs)

    Public Delegate Sub EzopGetDokumentAbraCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDokumentAbraCompletedEventArgs)

    Public Delegate Sub EzopGetDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDokumentCompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti1CompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti1CompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti1HledaniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti1HledaniCompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti1NeprevzataCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti1NeprevzataCompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti1NeprevzataVseCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti1NeprevzataVseCompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti1UredniDeskaCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti1UredniDeskaCompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti2CompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti2ISDSCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti2ISDSCompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti2ISDSsUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti2ISDSsUIDCompletedEventArgs)

    Public Delegate Sub EzopGetDoslaCti2rozsirenaCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti2rozsirenaCompletedEventArgs)

    Public Delegate Sub EzopUlozElektronickyDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozElektronickyDokumentCompletedEventArgs)

    Public Delegate Sub EzopUlozElektronickyDokumentJIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozElektronickyDokumentJIDCompletedEventArgs)

    Public Delegate Sub EzopUpdateCisloDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUpdateCisloDokumentCompletedEventArgs)

    Public Delegate Sub EzopVratDatumDoruceniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopVratDatumDoruceniCompletedEventArgs)

    Public Delegate Sub EzopVratDatumVypraveniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopVratDatumVypraveniCompletedEventArgs)

    Public Delegate Sub EzopVratElektronickyDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopVratElektronickyDokumentCompletedEventArgs)

    Public Delegate Sub EzopVypravDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopVypravDokumentCompletedEventArgs)

    Public Delegate Sub EzopVypravitCompletedEventHandler(ByVal sender As Object, ByVal e As EzopVypravitCompletedEventArgs)

    Public Delegate Sub EzopZakazUzivateleCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZakazUzivateleCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentDleUIDSpis2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentDleUIDSpis2CompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentDleUIDSpis3CompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentDleUIDSpis3CompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentDleUIDSpisCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentDleUIDSpisCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentExterniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentExterniCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentExterniSTypemDokumentuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentExterniSTypemDokumentuCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentSCarovymKodemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentSCarovymKodemCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentVzdysCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentVzdysCJCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentsTypemDokumentuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentsTypemDokumentuCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentsTypemDokumentuDoOddiluCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentsTypemDokumentuDoOddiluCompletedEventArgs)

    Public Delegate Sub EzopZalozDokumentvcetneSouvisejicichCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozDokumentvcetneSouvisejicichCompletedEventArgs)

    Public Delegate Sub EzopZalozEvidKartaCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozEvidKartaCompletedEventArgs)

    Public Delegate Sub EzopZalozKompletniDokument2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozKompletniDokument2CompletedEventArgs)

    Public Delegate Sub EzopZalozKompletniDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozKompletniDokumentCompletedEventArgs)

    Public Delegate Sub EzopZalozSmlouvaFinalCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSmlouvaFinalCompletedEventArgs)

    Public Delegate Sub EzopZalozSpisAbraCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSpisAbraCompletedEventArgs)

    Public Delegate Sub EzopZalozSpisCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSpisCompletedEventArgs)

    Public Delegate Sub EzopZalozSpisKlientCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSpisKlientCompletedEventArgs)

    Public Delegate Sub EzopZalozSpisKlientSNazvemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSpisKlientSNazvemCompletedEventArgs)

    Public Delegate Sub EzopZalozSpisKlientSNazvemIBISCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSpisKlientSNazvemIBISCompletedEventArgs)

    Public Delegate Sub EzopZalozSpisKlientSNazvemIBISSAutorizaciCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSpisKlientSNazvemIBISSAutorizaciCompletedEventArgs)

    Public Delegate Sub EzopZalozSpisOPCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSpisOPCompletedEventArgs)

    Public Delegate Sub EzopZalozSpisOPWebPodaniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozSpisOPWebPodaniCompletedEventArgs)

    Public Delegate Sub EzopZalozUtvarCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozUtvarCompletedEventArgs)

    Public Delegate Sub EzopZalozUzivatele2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozUzivatele2CompletedEventArgs)

    Public Delegate Sub EzopZalozUzivateleCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZalozUzivateleCompletedEventArgs)

    Public Delegate Sub EzopZamknoutEKCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZamknoutEKCompletedEventArgs)

    Public Delegate Sub EzopZiskejAdresuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZiskejAdresuCompletedEventArgs)

    Public Delegate Sub EzopZiskejAdresuISDSCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZiskejAdresuISDSCompletedEventArgs)

    Public Delegate Sub EzopZiskejCJ2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopZiskejCJ2CompletedEventArgs)

    Public Delegate Sub EzopZiskejCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZiskejCJCompletedEventArgs)

    Public Delegate Sub EzopZiskejUzivatele3XMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZiskejUzivatele3XMLCompletedEventArgs)

    Public Delegate Sub EzopZiskejVsechnaWorkflowCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZiskejVsechnaWorkflowCompletedEventArgs)

    Public Delegate Sub EzopZiskejWorkflowUzivateleCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZiskejWorkflowUzivateleCompletedEventArgs)

    Public Delegate Sub EzopZjistiDatumZverejneniSmlouvyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZjistiDatumZverejneniSmlouvyCompletedEventArgs)

    Public Delegate Sub EzopZjistiDatumZverejneniSmlouvySCislemRegistruCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZjistiDatumZverejneniSmlouvySCislemRegistruCompletedEventArgs)

    Public Delegate Sub EzopZjistiDatumZverejneniSmlouvySCislemRegistruDleIDDSPublikujicihoCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZjistiDatumZverejneniSmlouvySCislemRegistruDleIDDSPublikujicihoCompletedEventArgs)

    Public Delegate Sub EzopZjistiZverejneniSmlouvyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZjistiZverejneniSmlouvyCompletedEventArgs)

    Public Delegate Sub EzopZjistiZverejneniSmlouvyDleIDDSPublikujicihoCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZjistiZverejneniSmlouvyDleIDDSPublikujicihoCompletedEventArgs)

    Public Delegate Sub EzopZmenUzivatele2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopZmenUzivatele2CompletedEventArgs)

    Public Delegate Sub EzopZmenaSpisAbraCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZmenaSpisAbraCompletedEventArgs)

    Public Delegate Sub EzopZmenaSpisKlientCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZmenaSpisKlientCompletedEventArgs)

    Public Delegate Sub EzopZmenaSpisKlientSeSpravcemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZmenaSpisKlientSeSpravcemCompletedEventArgs)

    Public Delegate Sub EzopZmenaSpisKlientSeSpravcemIBISCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZmenaSpisKlientSeSpravcemIBISCompletedEventArgs)

    Public Delegate Sub EzopZmenaSpisKlientSeSpravcemIBISSAutorizaciCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZmenaSpisKlientSeSpravcemIBISSAutorizaciCompletedEventArgs)

    Public Delegate Sub EzopZneplatniSmlouvyPolozkyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZneplatniSmlouvyPolozkyCompletedEventArgs)

    Public Delegate Sub EzopZneplatniSmlouvyPolozkysIDOdesilatelemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZneplatniSmlouvyPolozkysIDOdesilatelemCompletedEventArgs)

    Public Delegate Sub EzopZrusPredaniSpisCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZrusPredaniSpisCompletedEventArgs)

    Public Delegate Sub EzopZrusUzivateleCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZrusUzivateleCompletedEventArgs)

    Public Delegate Sub EzopZrusVyrizujicihoCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZrusVyrizujicihoCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyIcoCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyIcoCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyVicePrilohCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyVicePrilohCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2CompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPridejPartneraCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPridejPartneraCompletedEventArgs)

    Public Delegate Sub EzopZverejneniSmlouvyPridejPrilohuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopZverejneniSmlouvyPridejPrilohuCompletedEventArgs)

    Public Delegate Sub GetConnectorVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetConnectorVersionCompletedEventArgs)

    Public Delegate Sub GetIDDZProuidPohybCompletedEventHandler(ByVal sender As Object, ByVal e As GetIDDZProuidPohybCompletedEventArgs)

    Public Delegate Sub GetIPCompletedEventHandler(ByVal sender As Object, ByVal e As GetIPCompletedEventArgs)

    Public Delegate Sub GetSezDoslaPoctaCompletedEventHandler(ByVal sender As Object, ByVal e As GetSezDoslaPoctaCompletedEventArgs)

    Public Delegate Sub GetSezDoslaPostaProSUCompletedEventHandler(ByVal sender As Object, ByVal e As GetSezDoslaPostaProSUCompletedEventArgs)

    Public Delegate Sub GetSezDoslaPostaProUzivateleCompletedEventHandler(ByVal sender As Object, ByVal e As GetSezDoslaPostaProUzivateleCompletedEventArgs)

    Public Delegate Sub GetSezPocetNevyrizeneDokumentyCompletedEventHandler(ByVal sender As Object, ByVal e As GetSezPocetNevyrizeneDokumentyCompletedEventArgs)

    Public Delegate Sub GetSezPostaFiltrCompletedEventHandler(ByVal sender As Object, ByVal e As GetSezPostaFiltrCompletedEventArgs)

    Public Delegate Sub GetSezPostaFiltrsOddilemSpisuCompletedEventHandler(ByVal sender As Object, ByVal e As GetSezPostaFiltrsOddilemSpisuCompletedEventArgs)

    Public Delegate Sub GetUIDproIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetUIDproIDCompletedEventArgs)

    Public Delegate Sub MsgSentCompletedEventHandler(ByVal sender As Object, ByVal e As MsgSentCompletedEventArgs)

    Public Delegate Sub SendMSGCompletedEventHandler(ByVal sender As Object, ByVal e As SendMSGCompletedEventArgs)

    Public Delegate Sub SubmitMsgCompletedEventHandler(ByVal sender As Object, ByVal e As SubmitMsgCompletedEventArgs)

    Public Delegate Sub TestIn1CompletedEventHandler(ByVal sender As Object, ByVal e As TestIn1CompletedEventArgs)

    Public Delegate Sub TestInOUt1CompletedEventHandler(ByVal sender As Object, ByVal e As TestInOUt1CompletedEventArgs)

    Public Class EzopAktivaceDokumentuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopAktualizovatCiselnikTypDokumentuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopCtiObsahDokumentuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopCtiPrilohuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopCtiPrilohusNazvemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopDoplnDatumDoruceniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDokumentAbraCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDoslaCti1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDoslaCti1HledaniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDoslaCti1NeprevzataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDoslaCti1NeprevzataVseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDoslaCti1UredniDeskaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDoslaCti2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDoslaCti2ISDSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetDoslaCti2ISDSsUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetPodnikDleUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetSezDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetSezDokumentSouvisejiciCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetSezDokumentSpisuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetSezDoslyDokumentZaObdobiCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetSpisovyUzelCisloCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetSpisovyUzelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetSpisyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopGetSpisyFiltrCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopHledejFyzickouOsobuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopHledejPravnickouOsobuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopISDSHledejOsobu2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopISDSHledejOsobuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopISDSHledejSubjekt2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopISDSHledejSubjektCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopISDSJePlatnaSchrankaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopKontrolaCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopLogonADCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopLogonADLogonCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopLogonCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopLogonPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopLogoutCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopMaPohybCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopNactiObsahKartyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopNactiObsahSpisuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopNastavDatumVyrizeniDleUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopNastavDatumVyrizeniDleUIDWebPodaniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopNastavPrilohuJakoHlavniElektronickyDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopNovyCarovyKodCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopOdmitnoutUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPovolUzivateleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPresunSpisOPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPresunSpisOPWebPodaniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPrevzitUID2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPrevzitUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejAdresuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejAdresuIDDSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejAdresuISDSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejAdresuISDSZahranicniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejDalsiPrilohuDleUIDDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejDalsiPrilohuMACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejDokumentZpracovani2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejDokumentZpracovaniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejNeboNahradPrilohuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejPravoEKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejPrilohuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejPrilohuDleUIDDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejPrilohuMACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPridejSouvisejiciCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopPripravPostuMACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopProxyLogonCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopRezervaceCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopRezervaceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezNazevPrilohaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezNazevPrilohaSUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezPostovniSluzbyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezPostovniSluzbyXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezSpisovyUzelXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezUtvar2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezUtvar2XMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezUtvarXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezUzivatele2XMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezUzivatele3XMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopSezZpusobDoruceniXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopStornoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopUlozAdresu2ISDSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopUlozAdresu2ISDSsTitulyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopUlozAdresu3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopUlozAdresu3ISDSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopUlozAdresu3ISDSMACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopUlozAdresu3ISDSsTitulyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopUlozAdresuDleUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopUlozElektronickyDokumentJIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopVratDatumDoruceniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopVratDatumVypraveniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopVypravDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopVypravitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZakazUzivateleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozDokumentDleUIDSpis2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozDokumentDleUIDSpis3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozDokumentDleUIDSpisCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozEvidKartaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozKompletniDokument2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozKompletniDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozSpisAbraCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozSpisCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozSpisKlientCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozSpisOPWebPodaniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozUtvarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozUzivatele2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZalozUzivateleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZiskejAdresuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZiskejAdresuISDSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZiskejCJ2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZiskejCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZiskejUzivatele3XMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZjistiDatumZverejneniSmlouvyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZjistiDatumZverejneniSmlouvySCislemRegistruCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZjistiDatumZverejneniSmlouvySCislemRegistruDleIDDSPublikujicihoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZjistiZverejneniSmlouvyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZjistiZverejneniSmlouvyDleIDDSPublikujicihoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZmenUzivatele2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZmenaSpisAbraCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZneplatniSmlouvyPolozkyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZneplatniSmlouvyPolozkysIDOdesilatelemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZrusUzivateleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyIcoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyVicePrilohCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPridejPartneraCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class EzopZverejneniSmlouvyPridejPrilohuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class GetConnectorVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class GetIDDZProuidPohybCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class GetIPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

    Public Class GetSezPocetNevyrizeneDokumentyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
    End Class

End Namespace
