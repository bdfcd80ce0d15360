' Defines a WCF service contract for the IFactory endpoint, together with the enumerations its
' messages carry. Each interface method maps to one SOAP operation, chosen by its Action URI, and
' the answer is matched by its ReplyAction URI. A WCF client over this contract sends the
' arguments as the request body and deserializes the return value. Most operations take a
' PrihlasovaciToken as their first argument, and many also take the agenda, agendovaCinnost,
' duvodUcel and kodAplikace strings, so callers build that context once and pass it to each call.
Namespace srKzr
    
    ''' <summary>
    ''' ConfigurationName must match the contract named on the client endpoint in configuration.
    ''' Every Action below is the contract Namespace, then "/IFactory/", then the operation name.
    ''' Each ReplyAction is that Action with "Response" appended, for example
    ''' RuianCtiPrvekAdresniMisto and RuianCtiPrvekAdresniMistoResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://registry-vendor.example/KZR", ConfigurationName:="srKzr.IFactory")>  _
    Friend Interface IFactory
        
        ''' <summary>
        ''' WCF names the request body elements after these parameters and writes them in
        ''' declaration order. Renaming or reordering a parameter therefore changes the message the
        ''' service receives, even though Visual Basic callers still compile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekAdresniMisto", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekAdresniMistoResponse")>  _
        Function RuianVyhledejPrvekAdresniMisto(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetAdresaFiltr As RuianNetAdresaFiltr) As RuianNetAdresaSeznam
        
        ''' <summary>
        ''' idAdresnihoMista is a plain Integer, so it is always sent. formatAdresy travels as an
        ''' enFormatAdresy member name. The reply is one RuianNetAdresa rather than a list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianCtiPrvekAdresniMisto", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianCtiPrvekAdresniMistoResponse")>  _
        Function RuianCtiPrvekAdresniMisto(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal cinnost As String, ByVal duvodUcel As String, ByVal idAdresnihoMista As Integer, ByVal formatAdresy As enFormatAdresy, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean) As RuianNetAdresa
        
        ''' <summary>
        ''' Takes only the token, as RobDejDatumAktualizaceLU does below, and both return a
        ''' RuianDatum.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianDejDatumAktualLU", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianDejDatumAktualLUResponse")>  _
        Function RuianDejDatumAktualLU(ByVal prihlasovaciToken As PrihlasovaciToken) As RuianDatum
        
        ''' <summary>
        ''' Here the token comes last instead of first. okresKod and obecKod are Nullable(Of
        ''' Integer), so Nothing is sent as a nil element rather than 0. The two name strings can be
        ''' Nothing, while datumAktualizaceOd is always sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianDejSeznamAdresnichMistAktualOdData", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianDejSeznamAdresnichMistAktualOdDataResponse")>  _
        Function RuianDejSeznamAdresnichMistAktualOdData(ByVal datumAktualizaceOd As Date, ByVal okresNazev As String, ByVal okresKod As System.Nullable(Of Integer), ByVal obecNazev As String, ByVal obecKod As System.Nullable(Of Integer), ByVal prihlasovaciToken As PrihlasovaciToken) As RuianNetAdresaSeznamAktual
        
        ''' <summary>
        ''' Identifies the address by the Integer adresniMistoKod, whereas RobCtiPodleUdaju takes a
        ''' RuianNetAdresaFiltr. Both return a RobNETOsobaSeznam.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobCtiPodleUdajuFOsAdresou", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobCtiPodleUdajuFOsAdresouResponse")>  _
        Function RobCtiPodleUdajuFOsAdresou(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal adresniMistoKod As Integer, ByVal robNETOsobaFiltr As RobNETOsobaFiltr) As RobNETOsobaSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobCtiPodleUdaju", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobCtiPodleUdajuResponse")>  _
        Function RobCtiPodleUdaju(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal ruianNetAdresaFiltr As RuianNetAdresaFiltr, ByVal robNETOsobaFiltr As RobNETOsobaFiltr) As RobNETOsobaSeznam
        
        ''' <summary>
        ''' The person is keyed by a Guid aifo, and the reply is a single RobNetOsoba.
        ''' priznakVyuziti travels as an enPriznakVyuziti member name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobCtiAIFO", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobCtiAIFOResponse")>  _
        Function RobCtiAIFO(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOlinePristup As Boolean, ByVal aifo As System.Guid, ByVal priznakVyuziti As enPriznakVyuziti) As RobNetOsoba
        
        ''' <summary>
        ''' Has the same parameters and return type as RobCtiPodleUdajuFOsAdresou; only the Action
        ''' differs. Which server operation runs therefore depends only on which method the caller
        ''' invokes. The same holds for RobCtiPodleUdaju2 and RobCtiAIFO2.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobCtiPodleUdajuFOsAdresou2", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobCtiPodleUdajuFOsAdresou2Response")>  _
        Function RobCtiPodleUdajuFOsAdresou2(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal adresniMistoKod As Integer, ByVal robNETOsobaFiltr As RobNETOsobaFiltr) As RobNETOsobaSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobCtiPodleUdaju2", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobCtiPodleUdaju2Response")>  _
        Function RobCtiPodleUdaju2(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal ruianNetAdresaFiltr As RuianNetAdresaFiltr, ByVal robNETOsobaFiltr As RobNETOsobaFiltr) As RobNETOsobaSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobCtiAIFO2", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobCtiAIFO2Response")>  _
        Function RobCtiAIFO2(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOlinePristup As Boolean, ByVal aifo As System.Guid, ByVal priznakVyuziti As enPriznakVyuziti) As RobNetOsoba
        
        ''' <summary>
        ''' datumNotifikaceOd is always sent, while datumNotifikaceDo is Nullable(Of Date), so
        ''' passing Nothing leaves the end of the range empty in the request. This operation has no
        ''' jePozadovanOnlinePristup flag, and neither does RosCtiSeznamZmen.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobCtiSeznamZmen", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobCtiSeznamZmenResponse")>  _
        Function RobCtiSeznamZmen(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal cinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal datumNotifikaceOd As Date, ByVal datumNotifikaceDo As System.Nullable(Of Date)) As RobNETOsobaSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobDejDatumAktualizaceLU", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobDejDatumAktualizaceLUResponse")>  _
        Function RobDejDatumAktualizaceLU(ByVal prihlasovaciToken As PrihlasovaciToken) As RuianDatum
        
        ''' <summary>
        ''' Compared with RosCtiPodleUdaju below, this operation adds the Nullable kodPravniForma as
        ''' its last parameter. On the wire the two are distinct operations with their own Actions,
        ''' not overloads.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RosCtiPodleUdaju2", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RosCtiPodleUdaju2Response")>  _
        Function RosCtiPodleUdaju2(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal ruianNetAdresaFiltr As RuianNetAdresaFiltr, ByVal rosNETOsobaFiltr As RosNETOsobaFiltr, ByVal kodPravniForma As System.Nullable(Of Integer)) As RosNetOsobaSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RosCtiPodleUdaju", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RosCtiPodleUdajuResponse")>  _
        Function RosCtiPodleUdaju(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal ruianNetAdresaFiltr As RuianNetAdresaFiltr, ByVal rosNETOsobaFiltr As RosNETOsobaFiltr) As RosNetOsobaSeznam
        
        ''' <summary>
        ''' The Ros counterpart of RobCtiAIFO. It is keyed by a plain Integer ico instead of a Guid,
        ''' so the key cannot be omitted, and it returns a single RosNetOsoba.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RosCtiICO", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RosCtiICOResponse")>  _
        Function RosCtiICO(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ico As Integer, ByVal priznakVyuziti As enPriznakVyuziti) As RosNetOsoba
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RosCtiPodleUdajuPOsAdresou", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RosCtiPodleUdajuPOsAdresouResponse")>  _
        Function RosCtiPodleUdajuPOsAdresou(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal adresniMistoKod As Integer, ByVal rosNETOsobaFiltr As RosNETOsobaFiltr) As RosNetOsobaSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RosCtiSeznamZmen", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RosCtiSeznamZmenResponse")>  _
        Function RosCtiSeznamZmen(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal cinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal datumNotifikaceOd As Date, ByVal datumNotifikaceDo As System.Nullable(Of Date)) As RosNetOsobaSeznam
        
        ''' <summary>
        ''' The Ruian searches from here through RuianVyhledejPrvekOkres take no kodAplikace, unlike
        ''' RuianVyhledejPrvekAdresniMisto. Their context is one argument shorter, and each pairs
        ''' its own filter type with a matching list type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekUlice", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekUliceResponse")>  _
        Function RuianVyhledejPrvekUlice(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetUliceFiltr As RuianNetUliceFiltr) As RuianNetUliceSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekCastObce", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekCastObceResponse")>  _
        Function RuianVyhledejPrvekCastObce(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetCastObceFiltr As RuianNetCastObceFiltr) As RuianNetCastObceSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekObec", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekObecResponse")>  _
        Function RuianVyhledejPrvekObec(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetObecFiltr As RuianNetObecFiltr) As RuianNetObecSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekMOMC", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekMOMCResponse")>  _
        Function RuianVyhledejPrvekMOMC(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetMOMCFiltr As RuianNetMOMCFiltr) As RuianNetMOMCSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekOkres", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RuianVyhledejPrvekOkresResponse")>  _
        Function RuianVyhledejPrvekOkres(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetOkresFiltr As RuianNetOkresFiltr) As RuianNetOkresSeznam
        
        ''' <summary>
        ''' OrgPrihlasAIFO returns an OrgPrihlasAifoResult, while OrgOdhlasAIFO below returns only a
        ''' Status. Each acts on a single Guid.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/OrgPrihlasAIFO", ReplyAction:="http://registry-vendor.example/KZR/IFactory/OrgPrihlasAIFOResponse")>  _
        Function OrgPrihlasAIFO(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifo As System.Guid) As OrgPrihlasAifoResult
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/OrgOdhlasAIFO", ReplyAction:="http://registry-vendor.example/KZR/IFactory/OrgOdhlasAIFOResponse")>  _
        Function OrgOdhlasAIFO(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifo As System.Guid) As Status
        
        ''' <summary>
        ''' This is the only operation without parameters, so it can be called without a
        ''' PrihlasovaciToken.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/ServiceInfo", ReplyAction:="http://registry-vendor.example/KZR/IFactory/ServiceInfoResponse")>  _
        Function ServiceInfo() As ServiceInfoStatus
        
        ''' <summary>
        ''' AiseoCtiPodleUdaju and AiseoCtiAifo carry no jePozadovanOnlinePristup flag, unlike
        ''' RobCtiAIFO and RobCtiPodleUdaju.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AiseoCtiPodleUdaju", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AiseoCtiPodleUdajuResponse")>  _
        Function AiseoCtiPodleUdaju(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aiseoNETOsobaFiltr As AiseoNetOsobaFiltr) As AiseoNetOsobaSeznam
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AiseoCtiAifo", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AiseoCtiAifoResponse")>  _
        Function AiseoCtiAifo(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifo As System.Guid) As AiseoNetOsoba
        
        ''' <summary>
        ''' aifoList is sent as one array element. Nothing and an empty array serialize differently:
        ''' the first as a nil element, the second as an empty one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AisvPrihlasIdAifo", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AisvPrihlasIdAifoResponse")>  _
        Function AisvPrihlasIdAifo(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifoList() As System.Guid) As Status
        
        ''' <summary>
        ''' vyrazeneAifoList is ByRef with the Out attribute. It is not written into the request,
        ''' and WCF fills it from the reply alongside the returned Status, so whatever array the
        ''' caller passes in is replaced. It comes first in the signature, yet the request holds
        ''' only the remaining parameters in their order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AisvPrihlasIdAifoWithExcluded", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AisvPrihlasIdAifoWithExcludedResponse")>  _
        Function AisvPrihlasIdAifoWithExcluded(<System.Runtime.InteropServices.Out()> ByRef vyrazeneAifoList() As System.Guid, ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifoList() As System.Guid) As Status
        
        ''' <summary>
        ''' Takes an Integer array icoList instead of Guids; AisvOdhlasIdIco below has the same
        ''' shape.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AisvPrihlasIdIco", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AisvPrihlasIdIcoResponse")>  _
        Function AisvPrihlasIdIco(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal icoList() As Integer) As Status
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AisvOdhlasIdAifo", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AisvOdhlasIdAifoResponse")>  _
        Function AisvOdhlasIdAifo(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifoList() As System.Guid) As Status
        
        ''' <summary>
        ''' Mirrors AisvPrihlasIdAifoWithExcluded, except that its third string is named cinnost
        ''' rather than agendovaCinnost. The request element for that argument carries the name
        ''' cinnost.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AisvOdhlasIdAifoWithExcluded", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AisvOdhlasIdAifoWithExcludedResponse")>  _
        Function AisvOdhlasIdAifoWithExcluded(<System.Runtime.InteropServices.Out()> ByRef vyrazeneAifoList() As System.Guid, ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal cinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifoList() As System.Guid) As Status
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AisvOdhlasIdIco", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AisvOdhlasIdIcoResponse")>  _
        Function AisvOdhlasIdIco(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal icoList() As Integer) As Status
        
        ''' <summary>
        ''' Takes an Integer ais and a kodAgenda string instead of the usual context strings.
        ''' datumOd is always sent, and datumDo is Nullable(Of Date), so the range may be left
        ''' without an end.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/RobCtiSeznamNeplatneAifo", ReplyAction:="http://registry-vendor.example/KZR/IFactory/RobCtiSeznamNeplatneAifoResponse")>  _
        Function RobCtiSeznamNeplatneAifo(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal ais As Integer, ByVal kodAgenda As String, ByVal datumOd As Date, ByVal datumDo As System.Nullable(Of Date)) As RobHistorickeAifoSeznam
        
        ''' <summary>
        ''' nastavAisv and maxPocet are plain value types, so both are always sent. Passing Nothing
        ''' for maxPocet in Visual Basic sends 0, not an omitted value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registry-vendor.example/KZR/IFactory/AisvNastavitKonfiguraci", ReplyAction:="http://registry-vendor.example/KZR/IFactory/AisvNastavitKonfiguraciResponse")>  _
        Function AisvNastavitKonfiguraci(ByVal prihlasovaciToken As PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal nastavAisv As Boolean, ByVal maxPocet As Integer) As Status
    End Interface
    
    ''' <summary>
    ''' Members are numbered from 0, so an unset enDruhDokladu value reads as ID. Members travel by
    ''' name, so these numbers are not sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enDruhDokladu", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")>  _
    Friend Enum enDruhDokladu
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ID = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OP = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        P = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        CA = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        IR = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        VS = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        PS = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        IX = 7
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        IE = 8
    End Enum
    
    ''' <summary>
    ''' OK is 0, so a default or unset enStav value already equals OK.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enStav", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector")>  _
    Friend Enum enStav
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OK = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ChybaData = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ChybaAutorizace = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ChybaLogovani = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ChybaAifo = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ChybaVstupnichParametru = 5
        
        ''' <summary>
        ''' ChybaObecna is -1 and declared last. Serialization writes the member name, so neither
        ''' its position nor its value reaches the wire. Code that compares or orders the numeric
        ''' values sees it below OK.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ChybaObecna = -1
    End Enum
End Namespace
