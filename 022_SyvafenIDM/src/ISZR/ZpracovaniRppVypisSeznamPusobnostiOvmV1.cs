using System;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm;
using Syvafen.IDM.Business.Spoje;
using static System.Collections.Specialized.BitVector32;
using System.Linq;
using System.Diagnostics;

namespace Syvafen.IDM.ISZR
{
    public static class ZpracovaniRppVypisSeznamPusobnostiOvm
    {
        public static RppVypisSeznamPusobnostiOvmResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException(nameof(prihlasovaciToken));
            if (String.IsNullOrEmpty(kodAgendy))
                throw new ArgumentNullException(nameof(kodAgendy));
            if (String.IsNullOrEmpty(kodCinnosti))
                throw new ArgumentNullException(nameof(kodCinnosti));

            IszrRppVypisSeznamPusobnostiOvmService service = new IszrRppVypisSeznamPusobnostiOvmService();

            RppVypisSeznamPusobnostiOvmResponseType response;

            RppVypisSeznamPusobnostiOvmType request = new RppVypisSeznamPusobnostiOvmType();

            ZadostInfoIszrType zadostInfo = (ZadostInfoIszrType)Business.Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.Zadny,
                "Zjištění seznamu působností OVM", "E129", false, service);

            request.ZadostInfo = new RppVypisSeznamPusobnostiOvm.ZadostInfoIszrType()
            {
                Agenda = zadostInfo.Agenda,
                AgendaZadostId = zadostInfo.AgendaZadostId,
                AgendovaRole = zadostInfo.AgendovaRole,
                AisSpecified = zadostInfo.AisSpecified,
                Ais = zadostInfo.Ais,
                CasZadosti = zadostInfo.CasZadosti,
                DuvodUcel = zadostInfo.DuvodUcel,
                IszrZadostId = zadostInfo.IszrZadostId,
                Ovm = zadostInfo.Ovm,
                PredchoziZadostId = zadostInfo.PredchoziZadostId,
                PrioritaAis = zadostInfo.PrioritaAis,
                PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified,
                Subjekt = zadostInfo.Subjekt,
                Uzivatel = zadostInfo.Uzivatel
            };

            request.Zadost = new RppVypisSeznamPusobnostiOvmTypeZadost();
            request.Zadost.RppVypisSeznamPusobnostiOvmData = new RppVypisSeznamPusobnostiOvmDataType();
            request.Zadost.RppVypisSeznamPusobnostiOvmData.TypVypisu = TypVypisuSeznamuPusobnostiOvmType.ROZSIRENY;
            request.Zadost.RppVypisSeznamPusobnostiOvmData.Items = new string[] { request.ZadostInfo.Ovm };
            request.Zadost.RppVypisSeznamPusobnostiOvmData.ItemsElementName = new ItemsChoiceType[] { ItemsChoiceType.KodOvm };
            if (service.Url.Contains("egon.gov.cz"))
            {
                request.AutorizaceInfo = new AutorizaceType();
                request.AutorizaceInfo.SeznamUdaju = "OrganVerejneMoci, Agenda, AgendovaRole";
            }

            try
            {
                response = service.IszrRppVypisSeznamPusobnostiOvm(request);
            }
            catch (Exception ex) // Ошибка веб-сервиса
            {
                Common.UlozLog(request, service);

                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());

                throw new Core.Exceptions.EGONException("E129", ex, service);
            }

            Common.UlozLog(request, response);

            // обработка ответа

            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisSeznamPusobnostiOvmResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}

namespace Syvafen.IDM.ISZR
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadostInfoIszrType))]
    public partial class ZadostInfoType : Interfaces.IZadostInfoType {
        
        private System.DateTime casZadostiField;
        
        private string agendaField;
        
        private string agendovaRoleField;
        
        private string ovmField;
        
        private int aisField;

        private bool aisFieldSpecified;
        
        private string subjektField;
        
        private string uzivatelField;
        
        private string duvodUcelField;

        private string agendaZadostIdField;

        private string predchoziZadostIdField;

        private string iszrZadostIdField;

        public ZadostInfoType()
        {
        }

        /// <remarks/>
        public System.DateTime CasZadosti {
            get {
                return this.casZadostiField;
            }
            set {
                this.casZadostiField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string Agenda
        {
            get {
                return this.agendaField;
            }
            set {
                this.agendaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string AgendovaRole {
            get {
                return this.agendovaRoleField;
            }
            set {
                this.agendovaRoleField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string Ovm
        {
            get {
                return this.ovmField;
            }
            set {
                this.ovmField = value;
            }
        }
        
        /// <remarks/>
        public int Ais {
            get {
                return this.aisField;
            }
            set {
                this.aisField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AisSpecified {
            get {
                return this.aisFieldSpecified;
            }
            set {
                this.aisFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string Subjekt {
            get {
                return this.subjektField;
            }
            set {
                this.subjektField = value;
            }
        }
        
        /// <remarks/>
        public string Uzivatel {
            get {
                return this.uzivatelField;
            }
            set {
                this.uzivatelField = value;
            }
        }
        
        /// <remarks/>
        public string DuvodUcel {
            get {
                return this.duvodUcelField;
            }
            set {
                this.duvodUcelField = value;
            }
        }

        /// <remarks/>
        public string AgendaZadostId
        {
            get
            {
                return this.agendaZadostIdField;
            }
            set
            {
                this.agendaZadostIdField = value;
            }
        }

        /// <remarks/>
        public string PredchoziZadostId
        {
            get
            {
                return this.predchoziZadostIdField;
            }
            set
            {
                this.predchoziZadostIdField = value;
            }
        }

        /// <remarks/>
        public string IszrZadostId
        {
            get
            {
                return this.iszrZadostIdField;
            }
            set
            {
                this.iszrZadostIdField = value;
            }
        }

    }
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public partial class ZadostInfoIszrType : ZadostInfoType, Interfaces.IZadostInfoIszrType
    {
        private int prioritaAisField;

        private bool prioritaAisFieldSpecified;

        /// <remarks/>
        public int PrioritaAis
        {
            get
            {
                return this.prioritaAisField;
            }
            set
            {
                this.prioritaAisField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PrioritaAisSpecified
        {
            get
            {
                return this.prioritaAisFieldSpecified;
            }
            set
            {
                this.prioritaAisFieldSpecified = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public partial class AutorizaceType : Interfaces.IAutorizaceType
    {
        private int maximalniPocetZaznamuField;

        private bool maximalniPocetZaznamuFieldSpecified;

        private string seznamUdajuField;

        /// <remarks/>
        public int MaximalniPocetZaznamu
        {
            get
            {
                return this.maximalniPocetZaznamuField;
            }
            set
            {
                this.maximalniPocetZaznamuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MaximalniPocetZaznamuSpecified
        {
            get
            {
                return this.maximalniPocetZaznamuFieldSpecified;
            }
            set
            {
                this.maximalniPocetZaznamuFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string SeznamUdaju
        {
            get
            {
                return this.seznamUdajuField;
            }
            set
            {
                this.seznamUdajuField = value;
            }
        }
    }
}
