' Wraps a WCF service contract in a synchronous client proxy and turns the service's status
' replies into a COM-visible Status object. FactoryClient inherits ClientBase, so each of its
' methods passes its arguments, unchanged and in the same order, to the channel that ClientBase
' keeps for the IFactory contract, and returns whatever that channel returns. Status lives outside
' the srKzr namespace. Its Friend constructor copies a srKzr.Status reply field by field, and its
' Friend members let code in this assembly build or reset a Status, while COM and other callers
' can only read it. Endpoint, binding and address are fixed when a FactoryClient is constructed.
Option Strict On
Option Explicit On


Namespace srKzr
    
    ''' <summary>
    ''' Proxy for the IFactory contract that keeps no state of its own beyond what ClientBase holds,
    ''' which is its channel factory and one inner channel. DebuggerStepThrough makes the debugger
    ''' step over these forwarding members. Once the channel faults, the instance cannot be reused
    ''' and has to be aborted and replaced. Friend limits direct use to this assembly.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Friend Class FactoryClient
        Inherits System.ServiceModel.ClientBase(Of Syvafen.KzrCom.srKzr.IFactory)
        Implements Syvafen.KzrCom.srKzr.IFactory
        
        ''' <summary>
        ''' Uses the client endpoint configured for the IFactory contract in the application
        ''' configuration file. ClientBase throws when it finds no such endpoint or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named client endpoint from configuration, for the case where several endpoints
        ''' serve the same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviours from the named endpoint but sends to remoteAddress
        ''' instead of the configured address. The string must be a valid absolute URI, or
        ''' constructing the EndpointAddress fails.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the overload above, but the caller supplies a ready EndpointAddress, which can
        ''' also carry an identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client without any configuration entry. Timeouts, message size limits and
        ''' security therefore come only from the binding object passed in.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Every operation below follows one pattern: it forwards its arguments positionally to
        ''' MyBase.Channel and returns the reply unchanged, so nothing here validates, retries or
        ''' maps anything. ClientBase opens the channel on first use, and service faults or
        ''' transport errors surface as exceptions from the call. agenda, agendovaCinnost, duvodUcel
        ''' and kodAplikace are all String, so swapping two of them still compiles; keep the
        ''' argument order identical to the IFactory member when editing.
        ''' </summary>
        Public Function RuianVyhledejPrvekAdresniMisto(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetAdresaFiltr As Syvafen.KzrCom.srKzr.RuianNetAdresaFiltr) As Syvafen.KzrCom.srKzr.RuianNetAdresaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RuianVyhledejPrvekAdresniMisto
            Return MyBase.Channel.RuianVyhledejPrvekAdresniMisto(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, ruianNetAdresaFiltr)
        End Function
        
        ''' <summary>
        ''' idAdresnihoMista is an Integer and cannot be Nothing. Unlike the search above,
        ''' kodAplikace comes after idAdresnihoMista and formatAdresy here, not directly after
        ''' duvodUcel.
        ''' </summary>
        Public Function RuianCtiPrvekAdresniMisto(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal cinnost As String, ByVal duvodUcel As String, ByVal idAdresnihoMista As Integer, ByVal formatAdresy As Syvafen.KzrCom.srKzr.enFormatAdresy, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean) As Syvafen.KzrCom.srKzr.RuianNetAdresa Implements Syvafen.KzrCom.srKzr.IFactory.RuianCtiPrvekAdresniMisto
            Return MyBase.Channel.RuianCtiPrvekAdresniMisto(prihlasovaciToken, agenda, cinnost, duvodUcel, idAdresnihoMista, formatAdresy, kodAplikace, jePozadovanOnlinePristup)
        End Function
        
        ''' <summary>
        ''' Takes only the token, with no agenda or reason strings, and returns a RuianDatum.
        ''' RobDejDatumAktualizaceLU has the same shape.
        ''' </summary>
        Public Function RuianDejDatumAktualLU(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken) As Syvafen.KzrCom.srKzr.RuianDatum Implements Syvafen.KzrCom.srKzr.IFactory.RuianDejDatumAktualLU
            Return MyBase.Channel.RuianDejDatumAktualLU(prihlasovaciToken)
        End Function
        
        ''' <summary>
        ''' Here the token is the last parameter, not the first. datumAktualizaceOd is a plain Date
        ''' and must always be given. okresKod and obecKod are Nullable(Of Integer), and passing
        ''' Nothing sends that parameter without a value.
        ''' </summary>
        Public Function RuianDejSeznamAdresnichMistAktualOdData(ByVal datumAktualizaceOd As Date, ByVal okresNazev As String, ByVal okresKod As System.Nullable(Of Integer), ByVal obecNazev As String, ByVal obecKod As System.Nullable(Of Integer), ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken) As Syvafen.KzrCom.srKzr.RuianNetAdresaSeznamAktual Implements Syvafen.KzrCom.srKzr.IFactory.RuianDejSeznamAdresnichMistAktualOdData
            Return MyBase.Channel.RuianDejSeznamAdresnichMistAktualOdData(datumAktualizaceOd, okresNazev, okresKod, obecNazev, obecKod, prihlasovaciToken)
        End Function
        
        ''' <summary>
        ''' adresniMistoKod is a non-nullable Integer, so the address always goes out as a code. The
        ''' RobNETOsobaFiltr carries the remaining criteria.
        ''' </summary>
        Public Function RobCtiPodleUdajuFOsAdresou(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal adresniMistoKod As Integer, ByVal robNETOsobaFiltr As Syvafen.KzrCom.srKzr.RobNETOsobaFiltr) As Syvafen.KzrCom.srKzr.RobNETOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RobCtiPodleUdajuFOsAdresou
            Return MyBase.Channel.RobCtiPodleUdajuFOsAdresou(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, robNETOsobaFiltr)
        End Function
        
        ''' <summary>
        ''' Same parameter list as RobCtiPodleUdajuFOsAdresou, except that the address is given as a
        ''' RuianNetAdresaFiltr instead of a code.
        ''' </summary>
        Public Function RobCtiPodleUdaju(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal ruianNetAdresaFiltr As Syvafen.KzrCom.srKzr.RuianNetAdresaFiltr, ByVal robNETOsobaFiltr As Syvafen.KzrCom.srKzr.RobNETOsobaFiltr) As Syvafen.KzrCom.srKzr.RobNETOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RobCtiPodleUdaju
            Return MyBase.Channel.RobCtiPodleUdaju(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, robNETOsobaFiltr)
        End Function
        
        ''' <summary>
        ''' Returns a single RobNetOsoba rather than a list. priznakVyuziti is passed through as the
        ''' enPriznakVyuziti value the caller chose.
        ''' </summary>
        Public Function RobCtiAIFO(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOlinePristup As Boolean, ByVal aifo As System.Guid, ByVal priznakVyuziti As Syvafen.KzrCom.srKzr.enPriznakVyuziti) As Syvafen.KzrCom.srKzr.RobNetOsoba Implements Syvafen.KzrCom.srKzr.IFactory.RobCtiAIFO
            Return MyBase.Channel.RobCtiAIFO(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, aifo, priznakVyuziti)
        End Function
        
        ''' <summary>
        ''' Each operation ending in 2 has the same parameters and return type as its counterpart
        ''' without the 2, but calls a separate contract member. Switching between the two changes
        ''' only which service operation runs.
        ''' </summary>
        Public Function RobCtiPodleUdajuFOsAdresou2(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal adresniMistoKod As Integer, ByVal robNETOsobaFiltr As Syvafen.KzrCom.srKzr.RobNETOsobaFiltr) As Syvafen.KzrCom.srKzr.RobNETOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RobCtiPodleUdajuFOsAdresou2
            Return MyBase.Channel.RobCtiPodleUdajuFOsAdresou2(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, robNETOsobaFiltr)
        End Function
        
        ''' <summary>
        ''' Mirrors RobCtiPodleUdaju argument for argument. Only the target operation on the channel
        ''' differs.
        ''' </summary>
        Public Function RobCtiPodleUdaju2(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal ruianNetAdresaFiltr As Syvafen.KzrCom.srKzr.RuianNetAdresaFiltr, ByVal robNETOsobaFiltr As Syvafen.KzrCom.srKzr.RobNETOsobaFiltr) As Syvafen.KzrCom.srKzr.RobNETOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RobCtiPodleUdaju2
            Return MyBase.Channel.RobCtiPodleUdaju2(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, robNETOsobaFiltr)
        End Function
        
        ''' <summary>
        ''' Mirrors RobCtiAIFO, including the single RobNetOsoba reply.
        ''' </summary>
        Public Function RobCtiAIFO2(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOlinePristup As Boolean, ByVal aifo As System.Guid, ByVal priznakVyuziti As Syvafen.KzrCom.srKzr.enPriznakVyuziti) As Syvafen.KzrCom.srKzr.RobNetOsoba Implements Syvafen.KzrCom.srKzr.IFactory.RobCtiAIFO2
            Return MyBase.Channel.RobCtiAIFO2(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, aifo, priznakVyuziti)
        End Function
        
        ''' <summary>
        ''' datumNotifikaceOd is required. datumNotifikaceDo is Nullable(Of Date), and Nothing sends
        ''' that bound without a value. There is no online-access flag, and the third string is
        ''' named cinnost but sits where the other methods take agendovaCinnost.
        ''' </summary>
        Public Function RobCtiSeznamZmen(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal cinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal datumNotifikaceOd As Date, ByVal datumNotifikaceDo As System.Nullable(Of Date)) As Syvafen.KzrCom.srKzr.RobNETOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RobCtiSeznamZmen
            Return MyBase.Channel.RobCtiSeznamZmen(prihlasovaciToken, agenda, cinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo)
        End Function
        
        ''' <summary>
        ''' Returns the same RuianDatum type as RuianDejDatumAktualLU but comes from a different
        ''' contract operation.
        ''' </summary>
        Public Function RobDejDatumAktualizaceLU(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken) As Syvafen.KzrCom.srKzr.RuianDatum Implements Syvafen.KzrCom.srKzr.IFactory.RobDejDatumAktualizaceLU
            Return MyBase.Channel.RobDejDatumAktualizaceLU(prihlasovaciToken)
        End Function
        
        ''' <summary>
        ''' The only difference from RosCtiPodleUdaju is the trailing kodPravniForma. Because it is
        ''' Nullable(Of Integer), Nothing may be passed.
        ''' </summary>
        Public Function RosCtiPodleUdaju2(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal ruianNetAdresaFiltr As Syvafen.KzrCom.srKzr.RuianNetAdresaFiltr, ByVal rosNETOsobaFiltr As Syvafen.KzrCom.srKzr.RosNETOsobaFiltr, ByVal kodPravniForma As System.Nullable(Of Integer)) As Syvafen.KzrCom.srKzr.RosNetOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RosCtiPodleUdaju2
            Return MyBase.Channel.RosCtiPodleUdaju2(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, rosNETOsobaFiltr, kodPravniForma)
        End Function
        
        Public Function RosCtiPodleUdaju(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal ruianNetAdresaFiltr As Syvafen.KzrCom.srKzr.RuianNetAdresaFiltr, ByVal rosNETOsobaFiltr As Syvafen.KzrCom.srKzr.RosNETOsobaFiltr) As Syvafen.KzrCom.srKzr.RosNetOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RosCtiPodleUdaju
            Return MyBase.Channel.RosCtiPodleUdaju(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, rosNETOsobaFiltr)
        End Function
        
        ''' <summary>
        ''' ico is an Integer forwarded as is. No range check happens here, so zero or negative
        ''' values reach the service unchanged.
        ''' </summary>
        Public Function RosCtiICO(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ico As Integer, ByVal priznakVyuziti As Syvafen.KzrCom.srKzr.enPriznakVyuziti) As Syvafen.KzrCom.srKzr.RosNetOsoba Implements Syvafen.KzrCom.srKzr.IFactory.RosCtiICO
            Return MyBase.Channel.RosCtiICO(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, ico, priznakVyuziti)
        End Function
        
        ''' <summary>
        ''' Counterpart of RobCtiPodleUdajuFOsAdresou for a RosNETOsobaFiltr. The address is again a
        ''' required Integer code.
        ''' </summary>
        Public Function RosCtiPodleUdajuPOsAdresou(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal jePozadovanOnlinePristup As Boolean, ByVal adresniMistoKod As Integer, ByVal rosNETOsobaFiltr As Syvafen.KzrCom.srKzr.RosNETOsobaFiltr) As Syvafen.KzrCom.srKzr.RosNetOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RosCtiPodleUdajuPOsAdresou
            Return MyBase.Channel.RosCtiPodleUdajuPOsAdresou(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, rosNETOsobaFiltr)
        End Function
        
        ''' <summary>
        ''' Same parameters as RobCtiSeznamZmen, including the optional upper date, but returns a
        ''' RosNetOsobaSeznam.
        ''' </summary>
        Public Function RosCtiSeznamZmen(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal cinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal datumNotifikaceOd As Date, ByVal datumNotifikaceDo As System.Nullable(Of Date)) As Syvafen.KzrCom.srKzr.RosNetOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RosCtiSeznamZmen
            Return MyBase.Channel.RosCtiSeznamZmen(prihlasovaciToken, agenda, cinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo)
        End Function
        
        ''' <summary>
        ''' The five RuianVyhledejPrvek operations from here through Okres take no kodAplikace, so
        ''' jePozadovanOlinePristup follows duvodUcel directly. Each takes its own filter type and
        ''' returns the matching list type.
        ''' </summary>
        Public Function RuianVyhledejPrvekUlice(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetUliceFiltr As Syvafen.KzrCom.srKzr.RuianNetUliceFiltr) As Syvafen.KzrCom.srKzr.RuianNetUliceSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RuianVyhledejPrvekUlice
            Return MyBase.Channel.RuianVyhledejPrvekUlice(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetUliceFiltr)
        End Function
        
        ''' <summary>
        ''' Same argument layout as RuianVyhledejPrvekUlice, with a RuianNetCastObceFiltr.
        ''' </summary>
        Public Function RuianVyhledejPrvekCastObce(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetCastObceFiltr As Syvafen.KzrCom.srKzr.RuianNetCastObceFiltr) As Syvafen.KzrCom.srKzr.RuianNetCastObceSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RuianVyhledejPrvekCastObce
            Return MyBase.Channel.RuianVyhledejPrvekCastObce(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetCastObceFiltr)
        End Function
        
        ''' <summary>
        ''' Same argument layout, with a RuianNetObecFiltr.
        ''' </summary>
        Public Function RuianVyhledejPrvekObec(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetObecFiltr As Syvafen.KzrCom.srKzr.RuianNetObecFiltr) As Syvafen.KzrCom.srKzr.RuianNetObecSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RuianVyhledejPrvekObec
            Return MyBase.Channel.RuianVyhledejPrvekObec(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetObecFiltr)
        End Function
        
        ''' <summary>
        ''' Same argument layout, with a RuianNetMOMCFiltr.
        ''' </summary>
        Public Function RuianVyhledejPrvekMOMC(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetMOMCFiltr As Syvafen.KzrCom.srKzr.RuianNetMOMCFiltr) As Syvafen.KzrCom.srKzr.RuianNetMOMCSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RuianVyhledejPrvekMOMC
            Return MyBase.Channel.RuianVyhledejPrvekMOMC(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetMOMCFiltr)
        End Function
        
        ''' <summary>
        ''' Same argument layout, with a RuianNetOkresFiltr.
        ''' </summary>
        Public Function RuianVyhledejPrvekOkres(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal jePozadovanOlinePristup As Boolean, ByVal ruianNetOkresFiltr As Syvafen.KzrCom.srKzr.RuianNetOkresFiltr) As Syvafen.KzrCom.srKzr.RuianNetOkresSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RuianVyhledejPrvekOkres
            Return MyBase.Channel.RuianVyhledejPrvekOkres(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetOkresFiltr)
        End Function
        
        ''' <summary>
        ''' Returns an OrgPrihlasAifoResult, whereas its counterpart OrgOdhlasAIFO returns only a
        ''' Status.
        ''' </summary>
        Public Function OrgPrihlasAIFO(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifo As System.Guid) As Syvafen.KzrCom.srKzr.OrgPrihlasAifoResult Implements Syvafen.KzrCom.srKzr.IFactory.OrgPrihlasAIFO
            Return MyBase.Channel.OrgPrihlasAIFO(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo)
        End Function
        
        ''' <summary>
        ''' The returned Status is the service type. Wrap it with the Friend Status constructor
        ''' below before handing it to COM callers.
        ''' </summary>
        Public Function OrgOdhlasAIFO(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifo As System.Guid) As Syvafen.KzrCom.srKzr.Status Implements Syvafen.KzrCom.srKzr.IFactory.OrgOdhlasAIFO
            Return MyBase.Channel.OrgOdhlasAIFO(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo)
        End Function
        
        ''' <summary>
        ''' Takes no token and no arguments. Even without parentheses, the expression still invokes
        ''' the channel operation.
        ''' </summary>
        Public Function ServiceInfo() As Syvafen.KzrCom.srKzr.ServiceInfoStatus Implements Syvafen.KzrCom.srKzr.IFactory.ServiceInfo
            Return MyBase.Channel.ServiceInfo
        End Function
        
        ''' <summary>
        ''' The Aiseo operations have no online-access flag. The filter is the last argument.
        ''' </summary>
        Public Function AiseoCtiPodleUdaju(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aiseoNETOsobaFiltr As Syvafen.KzrCom.srKzr.AiseoNetOsobaFiltr) As Syvafen.KzrCom.srKzr.AiseoNetOsobaSeznam Implements Syvafen.KzrCom.srKzr.IFactory.AiseoCtiPodleUdaju
            Return MyBase.Channel.AiseoCtiPodleUdaju(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aiseoNETOsobaFiltr)
        End Function
        
        ''' <summary>
        ''' Returns a single AiseoNetOsoba for the given aifo.
        ''' </summary>
        Public Function AiseoCtiAifo(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifo As System.Guid) As Syvafen.KzrCom.srKzr.AiseoNetOsoba Implements Syvafen.KzrCom.srKzr.IFactory.AiseoCtiAifo
            Return MyBase.Channel.AiseoCtiAifo(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo)
        End Function
        
        ''' <summary>
        ''' aifoList is sent as the caller's array. No de-duplication, emptiness check or size check
        ''' happens here.
        ''' </summary>
        Public Function AisvPrihlasIdAifo(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifoList() As System.Guid) As Syvafen.KzrCom.srKzr.Status Implements Syvafen.KzrCom.srKzr.IFactory.AisvPrihlasIdAifo
            Return MyBase.Channel.AisvPrihlasIdAifo(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList)
        End Function
        
        ''' <summary>
        ''' vyrazeneAifoList is ByRef with OutAttribute, which makes it an output-only contract
        ''' parameter. Its incoming contents are not sent, and after the call it holds the array
        ''' received from the reply. It comes first, before the token, matching the IFactory member.
        ''' </summary>
        Public Function AisvPrihlasIdAifoWithExcluded(<System.Runtime.InteropServices.OutAttribute()> ByRef vyrazeneAifoList() As System.Guid, ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifoList() As System.Guid) As Syvafen.KzrCom.srKzr.Status Implements Syvafen.KzrCom.srKzr.IFactory.AisvPrihlasIdAifoWithExcluded
            Return MyBase.Channel.AisvPrihlasIdAifoWithExcluded(vyrazeneAifoList, prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList)
        End Function
        
        ''' <summary>
        ''' icoList is an Integer array forwarded unchanged, and each entry is taken as the caller
        ''' gave it.
        ''' </summary>
        Public Function AisvPrihlasIdIco(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal icoList() As Integer) As Syvafen.KzrCom.srKzr.Status Implements Syvafen.KzrCom.srKzr.IFactory.AisvPrihlasIdIco
            Return MyBase.Channel.AisvPrihlasIdIco(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, icoList)
        End Function
        
        ''' <summary>
        ''' Counterpart of AisvPrihlasIdAifo with the same argument layout.
        ''' </summary>
        Public Function AisvOdhlasIdAifo(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifoList() As System.Guid) As Syvafen.KzrCom.srKzr.Status Implements Syvafen.KzrCom.srKzr.IFactory.AisvOdhlasIdAifo
            Return MyBase.Channel.AisvOdhlasIdAifo(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList)
        End Function
        
        ''' <summary>
        ''' The third string is named cinnost rather than agendovaCinnost, but it sits in the same
        ''' position and is forwarded the same way. vyrazeneAifoList is output-only, as in the
        ''' sign-on variant.
        ''' </summary>
        Public Function AisvOdhlasIdAifoWithExcluded(<System.Runtime.InteropServices.OutAttribute()> ByRef vyrazeneAifoList() As System.Guid, ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal cinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal aifoList() As System.Guid) As Syvafen.KzrCom.srKzr.Status Implements Syvafen.KzrCom.srKzr.IFactory.AisvOdhlasIdAifoWithExcluded
            Return MyBase.Channel.AisvOdhlasIdAifoWithExcluded(vyrazeneAifoList, prihlasovaciToken, agenda, cinnost, duvodUcel, kodAplikace, aifoList)
        End Function
        
        ''' <summary>
        ''' Counterpart of AisvPrihlasIdIco with the same Integer array.
        ''' </summary>
        Public Function AisvOdhlasIdIco(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal icoList() As Integer) As Syvafen.KzrCom.srKzr.Status Implements Syvafen.KzrCom.srKzr.IFactory.AisvOdhlasIdIco
            Return MyBase.Channel.AisvOdhlasIdIco(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, icoList)
        End Function
        
        ''' <summary>
        ''' Takes an Integer ais and a kodAgenda string instead of the usual agenda, activity,
        ''' reason and application strings. datumOd is required, and datumDo may be Nothing.
        ''' </summary>
        Public Function RobCtiSeznamNeplatneAifo(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal ais As Integer, ByVal kodAgenda As String, ByVal datumOd As Date, ByVal datumDo As System.Nullable(Of Date)) As Syvafen.KzrCom.srKzr.RobHistorickeAifoSeznam Implements Syvafen.KzrCom.srKzr.IFactory.RobCtiSeznamNeplatneAifo
            Return MyBase.Channel.RobCtiSeznamNeplatneAifo(prihlasovaciToken, ais, kodAgenda, datumOd, datumDo)
        End Function
        
        ''' <summary>
        ''' nastavAisv and maxPocet are forwarded without checks, so a zero or negative maxPocet
        ''' reaches the service as given.
        ''' </summary>
        Public Function AisvNastavitKonfiguraci(ByVal prihlasovaciToken As Syvafen.KzrCom.srKzr.PrihlasovaciToken, ByVal agenda As String, ByVal agendovaCinnost As String, ByVal duvodUcel As String, ByVal kodAplikace As String, ByVal nastavAisv As Boolean, ByVal maxPocet As Integer) As Syvafen.KzrCom.srKzr.Status Implements Syvafen.KzrCom.srKzr.IFactory.AisvNastavitKonfiguraci
            Return MyBase.Channel.AisvNastavitKonfiguraci(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, nastavAisv, maxPocet)
        End Function
    End Class
End Namespace

''' <summary>
''' COM-visible result object. ComClass exposes its public members to COM using the class, interface
''' and events GUIDs that are repeated in the constants below. Registered COM clients find the type
''' by these GUIDs, so changing them breaks those clients, and the attribute and the constants must
''' always change together.
''' </summary>
<Microsoft.VisualBasic.ComClass("9e537502-a566-4d6d-abe4-b15f6472c42c", "3ac983b0-f546-449f-b4eb-772fa781efaf", "f62555ff-3e76-4d50-9240-60963879ef24")> _
Public Class Status

    ''' <summary>
    ''' Must equal the first ComClass argument. InterfaceId and EventsId must equal the second and
    ''' third.
    ''' </summary>
    Public Const ClassId As String = "9e537502-a566-4d6d-abe4-b15f6472c42c"
    Public Const InterfaceId As String = "3ac983b0-f546-449f-b4eb-772fa781efaf"
    Public Const EventsId As String = "f62555ff-3e76-4d50-9240-60963879ef24"

    ''' <summary>
    ''' These fields are written only by the Friend constructors and Nastavit, so outside this
    ''' assembly a Status is read-only.
    ''' </summary>
    Private _PopisStavu As String
    Private _Stav As Enums.EStav
    Private _KodStav As Integer

    ''' <summary>
    ''' COM needs a public parameterless constructor to create instances. This one leaves PopisStavu
    ''' as Nothing, Stav at the enum's zero value and KodStav at 0.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies a status reply from the service proxy. A Nothing argument throws
    ''' NullReferenceException at the first member access inside the With block.
    ''' </summary>
    Friend Sub New(ByVal kzrStatus As srKzr.Status)
        With kzrStatus
            Me._PopisStavu = .PopisStavu
            ' CType converts by underlying numeric value, so this relies on EStav using the same
            ' numbers as the service's Stav. A value EStav does not define is kept without error;
            ' for example, a service Stav of 3 becomes EStav value 3.
            Me._Stav = CType(.Stav, Enums.EStav)
            Me._KodStav = .KodStav
        End With
    End Sub

    ''' <summary>
    ''' For statuses built locally rather than received from the service. KodStav is set to 0
    ''' because there is no service code to copy.
    ''' </summary>
    Friend Sub New(ByVal popisStavu As String, ByVal stav As Enums.EStav)
        Me._PopisStavu = popisStavu
        Me._Stav = stav
        Me._KodStav = 0
    End Sub

    ''' <summary>
    ''' Description text, Nothing when built by the public constructor.
    ''' </summary>
    Public ReadOnly Property PopisStavu() As String
        Get
            Return Me._PopisStavu
        End Get
    End Property

    ''' <summary>
    ''' State as EStav, either copied from the service or set locally.
    ''' </summary>
    Public ReadOnly Property Stav() As Enums.EStav
        Get
            Return Me._Stav
        End Get
    End Property

    ''' <summary>
    ''' Numeric code from the service, or 0 for locally built or reset statuses.
    ''' </summary>
    Public ReadOnly Property KodStav() As Integer
        Get
            Return Me._KodStav
        End Get
    End Property

    ''' <summary>
    ''' Overwrites all three fields at once. kodStav defaults to 0, so omitting it clears any
    ''' earlier code: a Status holding KodStav 12 ends with KodStav 0 after Nastavit(text, stav).
    ''' </summary>
    Friend Sub Nastavit(ByVal popisStavu As String, ByVal stav As Enums.EStav, Optional ByVal kodStav As Integer = 0)
        Me._PopisStavu = popisStavu
        Me._Stav = stav
        Me._KodStav = kodStav
    End Sub

End Class
