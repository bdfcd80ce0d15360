using System.CodeDom.Compiler;
using System.Configuration;
using System.Diagnostics;
using System.Runtime.CompilerServices;

namespace Syvafen.KZR.Properties
{
	[CompilerGenerated]
	[GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.14.0.0")]
	internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase
	{
		private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

		public static Settings Default
		{
			get
			{
				return defaultInstance;
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRuianSouboryDat")]
		public string Syvafen_KZR_ISZR_IszrRuianSouboryDat_IszrRuianSouboryDatService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_IszrRuianSouboryDat_IszrRuianSouboryDatService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRuianSouboryZmen")]
		public string Syvafen_KZR_ISZR_RuianSouboryZmen_IszrRuianSouboryZmenService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RuianSouboryZmen_IszrRuianSouboryZmenService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRobCtiHromadneAifo")]
		public string Syvafen_KZR_ISZR_RobCtiHromadneAifo_IszrRobCtiHromadneAifoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RobCtiHromadneAifo_IszrRobCtiHromadneAifoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRobCtiZmeny")]
		public string Syvafen_KZR_ISZR_RobCtiZmeny_IszrRobCtiZmenyService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RobCtiZmeny_IszrRobCtiZmenyService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRosCtiZmeny")]
		public string Syvafen_KZR_ISZR_IszrRosCtiZmeny_IszrRosCtiZmenyService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_IszrRosCtiZmeny_IszrRosCtiZmenyService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRosCtiSeznamIco")]
		public string Syvafen_KZR_ISZR_RosCtiSeznamIco_IszrRosCtiSeznamIcoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RosCtiSeznamIco_IszrRosCtiSeznamIcoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrOrgPrihlasAifo")]
		public string Syvafen_KZR_ISZR_OrgPrihlasAifo_IszrOrgPrihlasAifoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_OrgPrihlasAifo_IszrOrgPrihlasAifoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrOrgOdhlasAifo")]
		public string Syvafen_KZR_ISZR_OrgOdhlasAifo_IszrOrgOdhlasAifoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_OrgOdhlasAifo_IszrOrgOdhlasAifoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrOrgCtiZmenyAifo")]
		public string Syvafen_KZR_ISZR_OrgCtiZmenyAifo_IszrOrgCtiZmenyAifoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_OrgCtiZmenyAifo_IszrOrgCtiZmenyAifoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRuianCtiSeznamZmen")]
		public string Syvafen_KZR_ISZR_RuianCtiSeznamZmen_IszrRuianCtiSeznamZmenService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RuianCtiSeznamZmen_IszrRuianCtiSeznamZmenService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRobCtiPodleUdaju")]
		public string Syvafen_KZR_ISZR_RobCtiPodleUdaju_IszrRobCtiPodleUdajuService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RobCtiPodleUdaju_IszrRobCtiPodleUdajuService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRobCtiAifo")]
		public string Syvafen_KZR_ISZR_RobCtiAifo_IszrRobCtiAifoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RobCtiAifo_IszrRobCtiAifoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRosCtiIco")]
		public string Syvafen_KZR_ISZR_RosCtiIco_IszrRosCtiIcoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RosCtiIco_IszrRosCtiIcoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRosCtiPodleUdaju")]
		public string Syvafen_KZR_ISZR_RosCtiPodleUdaju_IszrRosCtiPodleUdajuService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RosCtiPodleUdaju_IszrRosCtiPodleUdajuService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRuianCtiPrvekAdresniMisto")]
		public string Syvafen_KZR_ISZR_RuianCtiPrvekAdresniMisto_IszrRuianCtiPrvekAdresniMistoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RuianCtiPrvekAdresniMisto_IszrRuianCtiPrvekAdresniMistoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRuianVyhledejPrvekAdresniMisto")]
		public string Syvafen_KZR_ISZR_RuianVyhledejPrvekAdresniMisto_IszrRuianVyhledejPrvekAdresniMistoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RuianVyhledejPrvekAdresniMisto_IszrRuianVyhledejPrvekAdresniMistoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrIsuiReklamujPrvek")]
		public string Syvafen_KZR_ISZR_IsuiReklamujPrvekService_IszrIsuiReklamujPrvekService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_IsuiReklamujPrvekService_IszrIsuiReklamujPrvekService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrReklamujUdajeRob")]
		public string Syvafen_KZR_ISZR_ReklamujUdajeRob_IszrReklamujUdajeRobService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_ReklamujUdajeRob_IszrReklamujUdajeRobService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrProbe")]
		public string Syvafen_KZR_ISZR_IszrProbe_IszrProbeService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_IszrProbe_IszrProbeService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRobCtiZmenyZaloz")]
		public string Syvafen_KZR_ISZR_IszrRobCtiZmenyZaloz_IszrRobCtiZmenyZalozService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_IszrRobCtiZmenyZaloz_IszrRobCtiZmenyZalozService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrAiseoCtiPodleUdaju2")]
		public string Syvafen_KZR_ISZR_AiseoCtiPodleUdaju2_IszrAiseoCtiPodleUdaju2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_AiseoCtiPodleUdaju2_IszrAiseoCtiPodleUdaju2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrAiseoZtotozneni")]
		public string Syvafen_KZR_ISRZ_AiseoZtotozneni_IszrAiseoZtotozneniService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISRZ_AiseoZtotozneni_IszrAiseoZtotozneniService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrAiseoCtiAifo2")]
		public string Syvafen_KZR_ISZR_AiseoCtiAifo2_IszrAiseoCtiAifo2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_AiseoCtiAifo2_IszrAiseoCtiAifo2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRosCtiIco2")]
		public string Syvafen_KZR_ISZR_RosCtiIco2_IszrRosCtiIco2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RosCtiIco2_IszrRosCtiIco2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRosCtiPodleUdaju2")]
		public string Syvafen_KZR_ISZR_RosCtiPodleUdaju2_IszrRosCtiPodleUdaju2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RosCtiPodleUdaju2_IszrRosCtiPodleUdaju2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRosCtiSeznamIco2")]
		public string Syvafen_KZR_ISZR_RosCtiSeznamIco2_IszrRosCtiSeznamIco2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RosCtiSeznamIco2_IszrRosCtiSeznamIco2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRuianVyhledejPrvekAdresniMisto2")]
		public string Syvafen_KZR_ISZR_RuianVyhledejPrvekAdresniMisto2_IszrRuianVyhledejPrvekAdresniMisto2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RuianVyhledejPrvekAdresniMisto2_IszrRuianVyhledejPrvekAdresniMisto2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrUlozMapaAifo")]
		public string Syvafen_KZR_ISZR_IszrUlozMapaAifo_IszrUlozMapaAifoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_IszrUlozMapaAifo_IszrUlozMapaAifoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRuianCtiPrvekAdresniMisto2")]
		public string Syvafen_KZR_ISZR_RuianCtiPrvekAdresniMisto2_IszrRuianCtiPrvekAdresniMisto2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RuianCtiPrvekAdresniMisto2_IszrRuianCtiPrvekAdresniMisto2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRobCtiAifo2")]
		public string Syvafen_KZR_ISZR_RobCtiAifo2_IszrRobCtiAifo2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RobCtiAifo2_IszrRobCtiAifo2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRobCtiHromadneAifo2")]
		public string Syvafen_KZR_ISZR_RobCtiHromadneAifo2_IszrRobCtiHromadneAifo2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RobCtiHromadneAifo2_IszrRobCtiHromadneAifo2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrRobCtiPodleUdaju2")]
		public string Syvafen_KZR_ISZR_RobCtiPodleUdaju2_IszrRobCtiPodleUdaju2Service
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_RobCtiPodleUdaju2_IszrRobCtiPodleUdaju2Service"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrAisvPrihlasId")]
		public string Syvafen_KZR_ISZR_AisvPrihlasId_IszrAisvPrihlasIdService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_AisvPrihlasId_IszrAisvPrihlasIdService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrAisvOdhlasId")]
		public string Syvafen_KZR_ISZR_AisvOdhlasId_IszrAisvOdhlasIdService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_AisvOdhlasId_IszrAisvOdhlasIdService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrOrgCtiDavkuAifo")]
		public string Syvafen_KZR_ISZR_OrgCtiDavkuAifo_IszrOrgCtiDavkuAifoService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_OrgCtiDavkuAifo_IszrOrgCtiDavkuAifoService"];
			}
		}

		[ApplicationScopedSetting]
		[DebuggerNonUserCode]
		[SpecialSetting(SpecialSetting.WebServiceUrl)]
		[DefaultSettingValue("IszrAisvCtiZmeny")]
		public string Syvafen_KZR_ISZR_AisvCtiZmeny_IszrAisvCtiZmenyService
		{
			get
			{
				return (string)this["Syvafen_KZR_ISZR_AisvCtiZmeny_IszrAisvCtiZmenyService"];
			}
		}
	}
}
