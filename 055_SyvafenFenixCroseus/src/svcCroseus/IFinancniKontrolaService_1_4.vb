Option Strict On
Option Explicit On


Namespace svcCroseus

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4", ConfigurationName:="svcCroseus.IFinancniKontrolaService_1_4")>  _
    Friend Interface IFinancniKontrolaService_1_4

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Echo", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/EchoResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/EchoNotAut" & _
            "horizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/EchoIn" & _
            "ternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function Echo(ByVal message As String) As String

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktualizovatDoklad_PRK_PRED_VN", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktualizovatD" & _
            "oklad_PRK_PRED_VNResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAkt" & _
            "ualizovatDoklad_PRK_PRED_VNNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktual" & _
            "izovatDoklad_PRK_PRED_VNValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Zalozit" & _
            "AktualizovatDoklad_PRK_PRED_VNInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function ZalozitAktualizovatDoklad_PRK_PRED_VN(ByVal content As PrkPredVNContent) As PruvodniDokladStav

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktualizovatDoklad_PRK_PO_VN", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktualizovatDokl" & _
            "ad_PRK_PO_VNResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Zalozit" & _
            "AktualizovatDoklad_PRK_PO_VNNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Zalozit" & _
            "AktualizovatDoklad_PRK_PO_VNValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Zal" & _
            "ozitAktualizovatDoklad_PRK_PO_VNInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function ZalozitAktualizovatDoklad_PRK_PO_VN(ByVal content As PrkPoVNContent) As PruvodniDokladStav

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktualizovatDoklad_PRK_PRED_VZ", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktualizovatD" & _
            "oklad_PRK_PRED_VZResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAkt" & _
            "ualizovatDoklad_PRK_PRED_VZNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktual" & _
            "izovatDoklad_PRK_PRED_VZValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Zalozit" & _
            "AktualizovatDoklad_PRK_PRED_VZInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function ZalozitAktualizovatDoklad_PRK_PRED_VZ(ByVal content As PrkPredVZContent) As PruvodniDokladStav

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktualizovatDoklad_PRK_PO_VZ", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/ZalozitAktualizovatDokl" & _
            "ad_PRK_PO_VZResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Zalozit" & _
            "AktualizovatDoklad_PRK_PO_VZNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Zalozit" & _
            "AktualizovatDoklad_PRK_PO_VZValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Zal" & _
            "ozitAktualizovatDoklad_PRK_PO_VZInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function ZalozitAktualizovatDoklad_PRK_PO_VZ(ByVal content As PrkPoVZContent) As PruvodniDokladStav

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/OdeslatDoklad", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/OdeslatDokladResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/OdeslatDok" & _
            "ladNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/OdeslatDok" & _
            "ladValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotFoundException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/OdeslatDokla" & _
            "dNotFoundExceptionFault", Name:="NotFoundException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Odeslat" & _
            "DokladInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function OdeslatDoklad(ByVal content As DokladContent) As PruvodniDokladStav

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStavDokladu", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStavDokladuRes" & _
            "ponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStavDo" & _
            "kladuNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStavDo" & _
            "kladuValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStav" & _
            "DokladuInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function DejStavDokladu(ByVal content As DokladContent) As PruvodniDokladStav

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStavDokladuMulti", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStavDokladuMultiRe" & _
            "sponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStavD" & _
            "okladuMultiNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejStavD" & _
            "okladuMultiValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejSta" & _
            "vDokladuMultiInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function DejStavDokladuMulti(ByVal content As DokladContentMulti) As PruvodniDokladStav()

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDatumUhrady", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDatumUhradyRes" & _
            "ponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDat" & _
            "umUhradyNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDat" & _
            "umUhradyValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotFoundException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDatumUhr" & _
            "adyNotFoundExceptionFault", Name:="NotFoundException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavD" & _
            "atumUhradyInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function NastavDatumUhrady(ByVal content As DatumUhradyContent) As PruvodniDokladStav

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/PridatAktualizovatPrilohu", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/PridatAktualizovatPri" & _
            "lohuResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/PridatAk" & _
            "tualizovatPrilohuNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/PridatAk" & _
            "tualizovatPrilohuValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotFoundException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/PridatAktual" & _
            "izovatPrilohuNotFoundExceptionFault", Name:="NotFoundException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Pridat" & _
            "AktualizovatPrilohuInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function PridatAktualizovatPrilohu(ByVal content As PrilohaContent) As String

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDokladEid", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDokladEidResp" & _
            "onse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDo" & _
            "kladEidNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDo" & _
            "kladEidValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotFoundException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDoklad" & _
            "EidNotFoundExceptionFault", Name:="NotFoundException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Nastav" & _
            "DokladEidInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function NastavDokladEid(ByVal zadost As DokladEidRequest) As PruvodniDokladStavCollection

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejSchvaleneDokladyBezEid", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejSchvaleneDoklad" & _
            "yBezEidResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejSch" & _
            "valeneDokladyBezEidNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejSch" & _
            "valeneDokladyBezEidValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotFoundException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejSchval" & _
            "eneDokladyBezEidNotFoundExceptionFault", Name:="NotFoundException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejS" & _
            "chvaleneDokladyBezEidInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function DejSchvaleneDokladyBezEid(ByVal zadost As DokladCollectionRequest) As DokladCollection

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDokladErrors", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDokladErrorsRes" & _
            "ponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDok" & _
            "ladErrorsNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDok" & _
            "ladErrorsValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotFoundException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavDokla" & _
            "dErrorsNotFoundExceptionFault", Name:="NotFoundException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/NastavD" & _
            "okladErrorsInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function NastavDokladErrors(ByVal zadost As DokladErrorRequest) As PruvodniDokladStavCollection

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejPrilohu", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejPrilohuResponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejPriloh" & _
            "uNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejPriloh" & _
            "uValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotFoundException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejPrilohuNo" & _
            "tFoundExceptionFault", Name:="NotFoundException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/DejPrilo" & _
            "huInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function DejPrilohu(ByVal zadost As PrilohaRequest) As Priloha

        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/AktualizujObecneCiselniky", ReplyAction:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/AktualizujObecneCiselnikyRe" & _
            "sponse"), _
         System.ServiceModel.FaultContractAttribute(GetType(NotAuthorizedException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Aktualizu" & _
            "jObecneCiselnikyNotAuthorizedExceptionFault", Name:="NotAuthorizedException"), _
         System.ServiceModel.FaultContractAttribute(GetType(ValidationException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Aktualizu" & _
            "jObecneCiselnikyValidationExceptionFault", Name:="ValidationException"), _
         System.ServiceModel.FaultContractAttribute(GetType(InternalServiceException), Action:="http://schemas.dynatech.cz/CROSEUS/v1.4/IFinancniKontrolaService_1_4/Aktual" & _
            "izujObecneCiselnikyInternalServiceExceptionFault", Name:="InternalServiceException")> _
        Function AktualizujObecneCiselniky(ByVal content As ObecneCiselnikyContent) As String
    End Interface

End Namespace
