/*
 * Drives a settings dialog that creates or edits one application-settings record
 * (NastaveniAplikace) and its owner entry (NastaveniVlastnik) in a KonektorDbContext. The main
 * constructor first fills the choice lists from enum descriptions. It then either builds new
 * linked records for the given NastaveniMajitel, or loads the record by id and fills the text and
 * state properties from its related catalog rows. Commands open catalog dialogs whose view models
 * receive this instance and the shared context. Save checks the priorities, turns chosen
 * descriptions back into enum values, adds or updates rows, calls SaveChanges and closes the form.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Fenix.SpisovaSluzba.Konektor.ViewModels;
using Microsoft.EntityFrameworkCore;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows;
using System.Windows.Input;
using System.Windows.Media.Imaging;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels
{
	public class NastaveniAppViewModel: INotifyPropertyChanged
	{
		/// <summary>
		/// Context from the main constructor. It is also handed to every catalog view model opened
		/// in ProvedAkciClick, so their loads and changes share one change tracker with Save. It
		/// stays null when the parameterless constructor is used.
		/// </summary>
		private KonektorDbContext dbContext;
		/// <summary>
		/// Priority choices, filled with 1 to 4 by NastaveniAtributu.
		/// </summary>
		public List<short> Priorita { get; set; } = new List<short>();

        public List<string> PraceSeSpisemNazev { get; set; } = new List<string>();
        /// <summary>
        /// Descriptions of every EnUloha value. For a new record, ZmenaNastaveniAtributu removes
        /// the ones this owner already uses, so only free tasks remain to pick.
        /// </summary>
        public List<string> ZdrojTypNazev { get; set; } = new List<string>();
        public List<string> EssFormaNazev { get; set; } = new List<string>();
        VysledekStatus vysledek;
        public FrmNastaveniApp frmNastaveniApp;
		public FrmNastaveniDosleApp frmNastaveniDosleApp;
		public VyberNastaveniVlastnikViewModel vyberNastaveniVlastnikViewModel;

        private EnUloha uloha;
        private EnFenixZdrojTyp zdrojTyp;
        private EnPraceSeSpisem EnPraceSeSpisem;
        private EnDruhPriloh EnEssForma;
        CisDruhPrilohViewModel cisDruhPrilohViewModel;
        CisSpisPlanViewModel cisSpisPlanViewModel;
        CisDruhDokumentuViewModel cisDruhDokumentuViewModel;
        CisZpusVypraveniViewModel cisZpusVypraveniViewModel;
        CisSpisovyUzelViewModel cisSpisovyUzelViewModel;
        bool enableAtributChange;
        string enableVisibility;
        bool enableIdetable;
        /// <summary>
        /// False when editing; set true only when the constructor creates a new record for an
        /// existing owner.
        /// </summary>
        public bool EnableAtributChange
        {
            get => enableAtributChange;
            set => SetProperty(ref enableAtributChange, value);
        }
        /// <summary>
        /// Holds a visibility name as a string: "Hidden" by default, and "Visible" only when the
        /// loaded owner entry has ZdrojTyp Kiosek.
        /// </summary>
        public string EnableVisibility
        {
            get => enableVisibility;
            set => SetProperty(ref enableVisibility, value);
        }
        public bool EnableIdetable
        {
            get => enableIdetable;
            set => SetProperty(ref enableIdetable, value);
        }
		/// <summary>
		/// Sets only the visibility and EnableIdetable defaults. The choice lists stay empty and
		/// NastaveniAplikace stays null, so Save returns without doing anything.
		/// </summary>
		public NastaveniAppViewModel()
		{
			EnableVisibility = "Hidden";
            EnableIdetable = true;
        }

        #region Bind Properties
        /// <summary>
        /// Each Text/Stav pair below mirrors one catalog row linked to NastaveniAplikace, and
        /// NastaveniForm fills them on load. These setters store the value and always raise
        /// PropertyChanged, even when the value is unchanged.
        /// </summary>
        public string druhPrilohText;
		public string DruhPrilohText
		{
			get
			{
				return druhPrilohText;
			}
			set
			{
				druhPrilohText = value;
				NotifyPropertyChanged("DruhPrilohText");
			}
		}
		public string typDokumentuText;
		public string TypDokumentuText
		{
			get
			{
				return typDokumentuText;
			}
			set
			{
				typDokumentuText = value;
				NotifyPropertyChanged("TypDokumentuText");
			}
		}
		public bool typDokumentuStav;
		public bool TypDokumentuStav
		{
			get
			{
				return typDokumentuStav;
			}
			set
			{
				typDokumentuStav = value;
				NotifyPropertyChanged("TypDokumentuStav");
			}
		}

		public string spisPlanText;
		public string SpisPlanText
		{
			get
			{
				return spisPlanText;
			}
			set
			{
				spisPlanText = value;
				NotifyPropertyChanged("SpisPlanText");
			}
		}
		/// <summary>
		/// Like the other Stav flags, this is true only when the linked row's EssStav holds the
		/// value 0.
		/// </summary>
		public bool spisPlanStav;
		public bool SpisPlanStav
		{
			get
			{
				return spisPlanStav;
			}
			set
			{
				spisPlanStav = value;
				NotifyPropertyChanged("SpisPlanStav");
			}
		}
		public string spisUzelText;
		public string SpisUzelText
		{
			get
			{
				return spisUzelText;
			}
			set
			{
				spisUzelText = value;
				NotifyPropertyChanged("SpisUzelText");
			}
		}
		public bool spisUzelStav;
		public bool SpisUzelStav
		{
			get
			{
				return spisUzelStav;
			}
			set
			{
				spisUzelStav = value;
				NotifyPropertyChanged("SpisUzelStav");
			}
		}
		public string zpusVypraveniDsText;
		public string ZpusVypraveniDsText
		{
			get
			{
				return zpusVypraveniDsText;
			}
			set
			{
				zpusVypraveniDsText = value;
				NotifyPropertyChanged("ZpusVypraveniDsText");
			}
		}
		public bool zpusVypraveniDsStav;
		public bool ZpusVypraveniDsStav
		{
			get
			{
				return zpusVypraveniDsStav;
			}
			set
			{
				zpusVypraveniDsStav = value;
				NotifyPropertyChanged("ZpusVypraveniDsStav");
			}
		}
		public string zpusVypraveniElText;
		public string ZpusVypraveniElText
		{
			get
			{
				return zpusVypraveniElText;
			}
			set
			{
				zpusVypraveniElText = value;
				NotifyPropertyChanged("ZpusVypraveniElText");
			}
		}
		public bool zpusVypraveniElStav;
		public bool ZpusVypraveniElStav
		{
			get
			{
				return zpusVypraveniElStav;
			}
			set
			{
				zpusVypraveniElStav = value;
				NotifyPropertyChanged("ZpusVypraveniElStav");
			}
		}
		public string zpusVypraveniPoText;
		public string ZpusVypraveniPoText
		{
			get
			{
				return zpusVypraveniPoText;
			}
			set
			{
				zpusVypraveniPoText = value;
				NotifyPropertyChanged("ZpusVypraveniPoText");
			}
		}
		public bool zpusVypraveniPoStav;
		public bool ZpusVypraveniPoStav
		{
			get
			{
				return zpusVypraveniPoStav;
			}
			set
			{
				zpusVypraveniPoStav = value;
				NotifyPropertyChanged("ZpusVypraveniPoStav");
			}
		}

		public string zpusVypraveniDoText;
		public string ZpusVypraveniDoText
		{
			get
			{
				return zpusVypraveniDoText;
			}
			set
			{
				zpusVypraveniDoText = value;
				NotifyPropertyChanged("ZpusVypraveniDoText");
			}
		}
		public bool zpusVypraveniDoStav;
		public bool ZpusVypraveniDoStav
		{
			get
			{
				return zpusVypraveniDoStav;
			}
			set
			{
				zpusVypraveniDoStav = value;
				NotifyPropertyChanged("ZpusVypraveniDoStav");
			}
		}

		/// <summary>
		/// A new DelegateCommand is built on every read. Its parameter is the button key that
		/// ProvedAkciClick switches on.
		/// </summary>
		public ICommand CmdProvedAkciKlik
		{
			get { return new DelegateCommand(null, ProvedAkciClick); }
		}
		private ICommand _cmdSave;
		/// <summary>
		/// Created on first read and reused afterwards.
		/// </summary>
		public ICommand CmdSave
		{
			get
			{
				return _cmdSave ?? (_cmdSave = new CommandHandler(() => this.Save(), true));
			}
		}
		private NastaveniAplikace nastaveniAplikace;
		public NastaveniAplikace NastaveniAplikace
		{
			get => nastaveniAplikace;
			set
			{
				nastaveniAplikace = value;
				NotifyPropertyChanged("NastaveniAplikace");
                SetProperty(ref nastaveniAplikace, value);
            }
		}

		/// <summary>
		/// Owner entry that ties the settings to an owner and a task. It is either created new or
		/// loaded by NastaveniAppId.
		/// </summary>
		private NastaveniVlastnik vybranyVlastnik;
		public NastaveniVlastnik VybranyVlastnik
		{
			get => vybranyVlastnik;
			set
			{
				vybranyVlastnik = value;
				NotifyPropertyChanged("VybranyVlastnik");
			}
		}
		private FenixMajitel fenixMajitel;
		public FenixMajitel FenixMajitel
		{
			get => fenixMajitel;
			set
			{
				fenixMajitel = value;
				NotifyPropertyChanged("FenixMajitel");
			}
		}
		private NastaveniMajitel nastaveniMajitel;
		public NastaveniMajitel NastaveniMajitel
		{
			get => nastaveniMajitel;
			set
			{
				nastaveniMajitel = value;
				NotifyPropertyChanged("NastaveniMajitel");
			}
		}
		#endregion
		/// <summary>
		/// Owner's Ico taken from the constructor argument, or null when no owner is given. It is
		/// passed to every catalog view model.
		/// </summary>
		decimal? IcoMajitele = null;
		/// <summary>
		/// Id of the stored settings row. A value of 0 means nothing is stored yet, which steers
		/// Save to add instead of update.
		/// </summary>
		private int nastaveniAplikaceId = 0;
		/// <summary>
		/// True when NastaveniAplikace is a new object that Save must add. All three flags are
		/// cleared after a successful save.
		/// </summary>
		private bool ulozitNoveNastaveniAplikace = false;
		/// <summary>
		/// Save adds NastaveniMajitel only while this is true.
		/// </summary>
		private bool ulozitNoveNastaveniMajitele = false;
		/// <summary>
		/// Save attaches VybranyVlastnik only while this is true.
		/// </summary>
		private bool ulozitNoveNastaveniVlastnika = false;
		/// <summary>
		/// A null idNastaveni means a new record; otherwise the record with that Id is loaded. When
		/// creating, a missing owner shows a message and returns early. That leaves
		/// NastaveniAplikace null, so Save then does nothing.
		/// </summary>
		public NastaveniAppViewModel(KonektorDbContext _dbContext, int? idNastaveni, FrmNastaveniApp frmNastaveni,NastaveniMajitel nastaveniMajitel, VyberNastaveniVlastnikViewModel vyberNastaveniVlastnik)
		{
			this.dbContext = _dbContext;
			this.NastaveniMajitel = nastaveniMajitel;
			IcoMajitele = nastaveniMajitel?.Ico;
			this.frmNastaveniApp = frmNastaveni;
			this.vyberNastaveniVlastnikViewModel = vyberNastaveniVlastnik;
			EnableAtributChange = false;
			EnableVisibility = "Hidden";
			EnableIdetable = true;
			// The lists must be filled before ZmenaNastaveniAtributu prunes ZdrojTypNazev.
			NastaveniAtributu();
			//zjisteni jestli se jedna o novy zaznam
			if (idNastaveni == null)
			{
				if (NastaveniMajitel != null)
				{
					EnableAtributChange = true;
					//vytvoreni novych objektu
					NastaveniAplikace = new NastaveniAplikace();
					ulozitNoveNastaveniAplikace = true;

					// The new owner entry points at both the owner and the new settings object,
					// and takes the owner's name. It is typed Aplikace with ZdrojId 0; its task is
					// picked later by name and converted in Save.
					VybranyVlastnik = new NastaveniVlastnik();
					VybranyVlastnik.NastaveniMajitel = NastaveniMajitel;
					VybranyVlastnik.NastaveniAplikace = NastaveniAplikace;
					VybranyVlastnik.Nazev = NastaveniMajitel.Nazev;
					VybranyVlastnik.ZdrojTyp = EnFenixZdrojTyp.Aplikace;
					VybranyVlastnik.ZdrojId = 0;
					ulozitNoveNastaveniVlastnika = true;
					// Removes tasks this owner already uses from the choices.
					ZmenaNastaveniAtributu();

				}
				else
				{
					MessageBox.Show("Majitel neni nastaven.", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);
					return;
				}

			}
			else
			{
				// Load pulls the whole table into the context before the filter runs.
				dbContext.NastaveniAplikace.Load();
				NastaveniAplikace = dbContext.NastaveniAplikace.Where(where => where.Id == idNastaveni).FirstOrDefault();
				if (NastaveniAplikace == null)
				{
					// An id with no matching row falls back to a new record, which Save will add.
					NastaveniAplikace = new NastaveniAplikace();
					ulozitNoveNastaveniAplikace = true;
				}
				else
				{
					nastaveniAplikaceId = NastaveniAplikace.Id;
					// The stored short is cast to the enum and turned into its description, so the
					// bound selection matches an entry in PraceSeSpisemNazev. EssFormaNazev is set
					// only when EssForma has a value.
					NastaveniAplikace.PraceSeSpisemNazev = ((EnPraceSeSpisem)NastaveniAplikace.PraceSeSpisem).GetDescription();
					if (NastaveniAplikace.EssForma.HasValue)
						NastaveniAplikace.EssFormaNazev = ((EnDruhPriloh)NastaveniAplikace.EssForma.Value).GetDescription();
				}

				//ziskani vlastnika
				dbContext.NastaveniVlastnik.Load();
				// Only the first owner entry with a matching NastaveniAppId is used. Its
				// NastaveniMajitel is replaced by the one passed in, which may be null.
				VybranyVlastnik = dbContext.NastaveniVlastnik.Where(where => where.NastaveniAppId == idNastaveni).FirstOrDefault();
				if (VybranyVlastnik != null)
					VybranyVlastnik.NastaveniMajitel = this.NastaveniMajitel;
				if (VybranyVlastnik != null && VybranyVlastnik.ZdrojTyp == EnFenixZdrojTyp.Kiosek)
					EnableVisibility = "Visible";
				// Only the edit path fills the texts; a new record starts with them empty.
				NastaveniForm();
			}
			// Icon and task name are set only when an owner entry exists.
			if (VybranyVlastnik != null)
				NastaveniIkon();
		}

		/// <summary>
		/// Each call appends to the lists. ZdrojTypNazev and EssFormaNazev get the description of
		/// every value of their enum, while PraceSeSpisemNazev skips value 0. Names keep the order
		/// Enum.GetValues returns.
		/// </summary>
		private void NastaveniAtributu()
		{
			Priorita.AddRange(new short[] { 1, 2, 3, 4 });
			//sestaveni nazvu pro atributy zdroj typ
			foreach (EnUloha zdrojTyp in ((EnUloha[])Enum.GetValues(typeof(EnUloha))).ToList())
			{
				ZdrojTypNazev.Add(zdrojTyp.GetDescription());
			}
			//sestaveni nazvu pro atributy jak prace se spisem
			List<EnPraceSeSpisem> praceSeSpisemEnums = ((EnPraceSeSpisem[])Enum.GetValues(typeof(EnPraceSeSpisem))).Where(x => (int)x != 0).ToList();
			foreach (EnPraceSeSpisem praceSeSpisem in praceSeSpisemEnums)
			{
				PraceSeSpisemNazev.Add(praceSeSpisem.GetDescription());
			}
			List<EnDruhPriloh> essFormaEnums = ((EnDruhPriloh[])Enum.GetValues(typeof(EnDruhPriloh))).ToList();
			foreach (EnDruhPriloh essForma in essFormaEnums)
			{
				EssFormaNazev.Add(essForma.GetDescription());
			}
		}

		/// <summary>
		/// Collects the tasks of Aplikace-type owner entries belonging to the current owner,
		/// ignoring Uloha 0, and removes their descriptions from ZdrojTypNazev. Example: with tasks
		/// described A and B in use and ZdrojTypNazev [A, B, C], the list becomes [C]. Requires a
		/// non-null NastaveniMajitel, which the only caller checks first.
		/// </summary>
		private void ZmenaNastaveniAtributu()
		{
			List<string> Uloha = new List<string>();
			dbContext.NastaveniVlastnik.Load();
			// Local holds the rows just loaded plus any entities already tracked, including added
			// ones not yet saved.
			List<NastaveniVlastnik> nastaveniVlastniks = dbContext.NastaveniVlastnik.Local.ToList();
			//zisti jestli existuji nejake vlastniky
			if (nastaveniVlastniks.Count > 0)
			{
				List<NastaveniVlastnik> uloha = nastaveniVlastniks.Where(where => where.ZdrojTyp == EnFenixZdrojTyp.Aplikace && where.NastaveniMajitelId == NastaveniMajitel.Id).ToList();
				if (uloha.Count > 0)
				{
					uloha.ForEach(ForEach =>
					{
						if (ForEach.Uloha != 0)
							Uloha.Add(ForEach.Uloha.GetDescription());
					});
				}
			}

			//pokud je nektery vlastnik v uloha
			if (Uloha.Count > 0)
			{
				// zjisti ktere uloha existuji
				List<string> existujiciUloha = new List<string>();
				// Matching is by description string. Because existujiciUloha is built from
				// ZdrojTypNazev, each listed name is removed once even when several entries share
				// a task.
				foreach (string item in ZdrojTypNazev)
				{
					if (Uloha.Contains(item))
						existujiciUloha.Add(item);
				}
				//odstrani z mozneho vyberu existujici uloha
				if (existujiciUloha.Count > 0)
				{
					foreach (string item in existujiciUloha)
					{
						ZdrojTypNazev.RemoveAt(ZdrojTypNazev.IndexOf(item));
					}
				}
			}
		}

		/// <summary>
		/// Loads the five catalog tables into the context so their rows are tracked, then reads
		/// each linked row that is present. A missing link leaves its Text and Stav untouched.
		/// </summary>
		private void NastaveniForm()
		{
			dbContext.CisDruhyPriloh.Load();
			dbContext.CisSpisovePlany.Load();
			dbContext.CisTypyDokumentu.Load();
			dbContext.CisZpusobyVypraveni.Load();
			dbContext.CisSpisovyUzel.Load();
			if (nastaveniAplikace != null)
			{
				//DruhPrilohu
				if (NastaveniAplikace.DruhPriloh != null)
				{
					DruhPrilohText = NastaveniAplikace.DruhPriloh.Nazev;
				}
				//SpisovyPlan
				if (NastaveniAplikace.SpisovyPlan != null)
				{
					// Plan text joins SpisovyPlanZnak and Nazev with one space.
					SpisPlanText = NastaveniAplikace.SpisovyPlan.SpisovyPlanZnak + " " + NastaveniAplikace.SpisovyPlan.Nazev;
					SpisPlanStav = false;
					// Stav is reset to false first, so EssStav null or any nonzero value gives
					// false; only 0 gives true.
					if (NastaveniAplikace.SpisovyPlan.EssStav != null)
						if (NastaveniAplikace.SpisovyPlan.EssStav.Value == 0)
							SpisPlanStav = true;
				}
				//Spisový uzel
				if (NastaveniAplikace.SpisovyUzel != null)
				{
					SpisUzelText = NastaveniAplikace.SpisovyUzel.Nazev;
					SpisUzelStav = false;
					if (NastaveniAplikace.SpisovyUzel.EssStav != null)
						if (NastaveniAplikace.SpisovyUzel.EssStav.Value == 0)
							SpisUzelStav = true;
				}
				//TypDokumentu
				if (NastaveniAplikace.TypDokumentu != null)
				{
					TypDokumentuText = NastaveniAplikace.TypDokumentu.Nazev;
					TypDokumentuStav = false;
					if (NastaveniAplikace.TypDokumentu.EssStav != null)
						if (NastaveniAplikace.TypDokumentu.EssStav.Value == 0)
							TypDokumentuStav = true;
				}
				//ZpusobVypDs
				if (NastaveniAplikace.ZpusobVypDs != null)
				{
					ZpusVypraveniDsText = NastaveniAplikace.ZpusobVypDs.Nazev;
					ZpusVypraveniDsStav = false;
					if (NastaveniAplikace.ZpusobVypDs.EssStav != null)
						if (NastaveniAplikace.ZpusobVypDs.EssStav.Value == 0)
							ZpusVypraveniDsStav = true;
				}
				//ZpusobVypEl
				if (NastaveniAplikace.ZpusobVypEl != null)
				{
					ZpusVypraveniElText = NastaveniAplikace.ZpusobVypEl.Nazev;
					ZpusVypraveniElStav = false;
					if (NastaveniAplikace.ZpusobVypEl.EssStav != null)
						if (NastaveniAplikace.ZpusobVypEl.EssStav.Value == 0)
							ZpusVypraveniElStav = true;
				}
				//ZpusobVypPostovni
				if (NastaveniAplikace.ZpusobVypPostovni != null)
				{
					ZpusVypraveniPoText = NastaveniAplikace.ZpusobVypPostovni.Nazev;
					ZpusVypraveniPoStav = false;
					if (NastaveniAplikace.ZpusobVypPostovni.EssStav != null)
						if (NastaveniAplikace.ZpusobVypPostovni.EssStav.Value == 0)
							ZpusVypraveniPoStav = true;
				}
				//ZpusobVypDoruc
				if (NastaveniAplikace.ZpusobVypDoruc != null)
				{
					ZpusVypraveniDoText = NastaveniAplikace.ZpusobVypDoruc.Nazev;
					ZpusVypraveniDoStav = false;
					if (NastaveniAplikace.ZpusobVypDoruc.EssStav != null)
						if (NastaveniAplikace.ZpusobVypDoruc.EssStav.Value == 0)
							ZpusVypraveniDoStav = true;
				}
			}

		}

		/// <summary>
		/// Requires a non-null VybranyVlastnik. For a nonzero task, the icon is loaded only if a
		/// file exists at the path UlohaConvertor returns. ZdrojTypNazev is always set to the
		/// task's description.
		/// </summary>
		private void NastaveniIkon()
		{
			if (VybranyVlastnik.Uloha != 0)
			{

				string iconPath = UlohaConvertor.GetUlohaIconPath(VybranyVlastnik.Uloha);
				if (File.Exists(iconPath))
				{
					VybranyVlastnik.Icon = new BitmapImage(new Uri(iconPath, UriKind.RelativeOrAbsolute));
				}


				VybranyVlastnik.ZdrojTypNazev = VybranyVlastnik.Uloha.GetDescription();
			}
		}

		/// <summary>
		/// Flow: validate priorities, convert descriptions, update or add the settings row, add the
		/// owner and owner entry when flagged, SaveChanges, reset the flags, then notify and close.
		/// </summary>
		private void Save()
		{
			if (NastaveniAplikace != null)
			{
				//kontrola jestli neni vykricnik
				if (!NastaveniAplikace.PrioritaDefault)
				{
					//kontrola jestli se priority neopakuji
					List<short?> prioritas = new List<short?>() { NastaveniAplikace.PrioritaDs, NastaveniAplikace.PrioritaTrvala, NastaveniAplikace.Prioritadoruc, NastaveniAplikace.PrioritaEl };
					IEnumerable<short> uniquePrioritas = prioritas.Where(h => h.HasValue).Select(h => h.Value);
					bool isUnique = uniquePrioritas.Count() == uniquePrioritas.Distinct().Count();
					if (!isUnique)
					{
						MessageBox.Show("Každá priorita musí mít jinou hodnotu!", "Chyba", MessageBoxButton.OK, MessageBoxImage.Error);
						return;
					}

				}
				// The update path runs only when a stored id is known and the object is not marked
				// new; otherwise the object is added. Count() queries the database.
				if (dbContext.NastaveniAplikace.Count() != 0 && nastaveniAplikaceId != 0 && !ulozitNoveNastaveniAplikace)
				{
					//atributy v db
					var nastaveniAplikace = dbContext.NastaveniAplikace.Where(where => where.Id == nastaveniAplikaceId).FirstOrDefault();
					nastaveniAplikace.AktivniVazba = NastaveniAplikace.AktivniVazba;
					nastaveniAplikace.PraceSeSpisem = NastaveniAplikace.PraceSeSpisem;
					nastaveniAplikace.PrioritaDefault = NastaveniAplikace.PrioritaDefault;
					nastaveniAplikace.PrioritaDs = NastaveniAplikace.PrioritaDs;
					nastaveniAplikace.PrioritaEl = NastaveniAplikace.PrioritaEl;
					nastaveniAplikace.PrioritaTrvala = NastaveniAplikace.PrioritaTrvala;
					nastaveniAplikace.Prioritadoruc = NastaveniAplikace.Prioritadoruc;
					nastaveniAplikace.PrilohaElVzdy = NastaveniAplikace.PrilohaElVzdy;
					nastaveniAplikace.ZobrazVzdyNastaveni = NastaveniAplikace.ZobrazVzdyNastaveni;
					nastaveniAplikace.TypDokumentuId = NastaveniAplikace.TypDokumentuId;
					nastaveniAplikace.SpisovyPlanId = NastaveniAplikace.SpisovyPlanId;
					nastaveniAplikace.SpisovyUzelId = NastaveniAplikace.SpisovyUzelId;
					nastaveniAplikace.DruhPrilohId = NastaveniAplikace.DruhPrilohId;
					nastaveniAplikace.ZpusobVypDsId = NastaveniAplikace.ZpusobVypDsId;
					nastaveniAplikace.ZpusobVypElId = NastaveniAplikace.ZpusobVypElId;
					nastaveniAplikace.ZpusobVypDorucId = NastaveniAplikace.ZpusobVypDorucId;
					nastaveniAplikace.ZpusobVypPostovniId = NastaveniAplikace.ZpusobVypPostovniId;
					nastaveniAplikace.EssForma = NastaveniAplikace.EssForma;
					//konverze description atributu
					if (NastaveniAplikace.PraceSeSpisemNazev != null)
					{
						var desc = NastaveniAplikace.PraceSeSpisemNazev;
						nastaveniAplikace.PraceSeSpisem = (short)desc.GetEnumIntValueFromDescription<EnPraceSeSpisem>();

					}
					//konverze description ess formy
					if (NastaveniAplikace.EssFormaNazev != null)
					{
						var desc = NastaveniAplikace.EssFormaNazev;
						nastaveniAplikace.EssForma = (short)desc.GetEnumIntValueFromDescription<EnDruhPriloh>();

					}
				}
				else
				{
					//konverze description atributu
					if (NastaveniAplikace.PraceSeSpisemNazev != null)
					{
						var desc = NastaveniAplikace.PraceSeSpisemNazev;
						NastaveniAplikace.PraceSeSpisem = (short)desc.GetEnumIntValueFromDescription<EnPraceSeSpisem>();

					}
					//konverze description ess formy
					if (NastaveniAplikace.EssFormaNazev != null)
					{
						var desc = NastaveniAplikace.EssFormaNazev;
						NastaveniAplikace.EssForma = (short)desc.GetEnumIntValueFromDescription<EnDruhPriloh>();

					}
					//přidani zaznamu
					dbContext.NastaveniAplikace.Add(NastaveniAplikace);
				}
				if (NastaveniMajitel != null)
					if (ulozitNoveNastaveniMajitele)
					{
						dbContext.NastaveniMajitelu.Add(NastaveniMajitel);
					}
				if (VybranyVlastnik != null)
					if (ulozitNoveNastaveniVlastnika)
					{
						// For a new entry with Uloha 0, a task name is required and converted with
						// GetUloha. Without a name, a message appears and the method returns
						// before SaveChanges, so nothing is written on this click.
						if (VybranyVlastnik.Uloha == 0) //pokud není nastavena změna ulohy
						{
							if (VybranyVlastnik.ZdrojTypNazev == null)
							{
								MessageBox.Show("Úloha musí být vybrána.", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);
								return;
							}
							VybranyVlastnik.Uloha = VybranyVlastnik.ZdrojTypNazev.GetUloha();
						}
						// Attach puts the entry under the context's tracking, so the following
						// SaveChanges takes it into account.
						dbContext.NastaveniVlastnik.Attach(vybranyVlastnik);
					}
				// One SaveChanges writes every pending change in the context together.
				dbContext.SaveChanges();
			}

			// Also reached when NastaveniAplikace was null from the start.
			if (NastaveniAplikace == null)
				return;
			//update UI
			nastaveniAplikaceId = this.NastaveniAplikace.Id;
			ulozitNoveNastaveniAplikace = false;
			ulozitNoveNastaveniMajitele = false;
			ulozitNoveNastaveniVlastnika = false;
			MessageBox.Show("Nastavení uloženo.", "Informace", MessageBoxButton.OK, MessageBoxImage.Information);
			// Refreshes the owner list in the calling view model, if there is one, before the form
			// is closed.
			if (vyberNastaveniVlastnikViewModel != null)
				vyberNastaveniVlastnikViewModel.UpdateMajitel();
			if (vysledek != null)
				if (NastaveniAplikace != null)
					vysledek.Popis = "NastaveniAplikace.Id = " + NastaveniAplikace.Id;
			if (frmNastaveniApp != null)
				frmNastaveniApp.Close();
		}

		/// <summary>
		/// Each case creates a catalog form and its view model, which gets the shared context, this
		/// instance, the form and IcoMajitele. The view model is set as the DataContext, and the
		/// form is shown modally only when its item list is non-null and non-empty. An unknown key
		/// does nothing.
		/// </summary>
		private void ProvedAkciClick(object obj)
		{
			switch (obj.ToString())
			{
				case "VyberDokumentu_Click":
					FrmCisDruhDokumentu frmCisDocument = new FrmCisDruhDokumentu();
					cisDruhDokumentuViewModel = new CisDruhDokumentuViewModel(dbContext, this, frmCisDocument, IcoMajitele);
					frmCisDocument.DataContext = cisDruhDokumentuViewModel;
					if (cisDruhDokumentuViewModel.DruhDokumentu != null)
						if (cisDruhDokumentuViewModel.DruhDokumentu.Count > 0)
							frmCisDocument.ShowModal();
					break;
				case "VyberSpis_Click":
					FrmCisSpisPlan frmCisSpisPlan = new FrmCisSpisPlan();
					cisSpisPlanViewModel = new CisSpisPlanViewModel(dbContext, this, frmCisSpisPlan, IcoMajitele);
					frmCisSpisPlan.DataContext = cisSpisPlanViewModel;
					if (cisSpisPlanViewModel.SpisovyPlan != null)
						if (cisSpisPlanViewModel.SpisovyPlan.Count > 0)
							frmCisSpisPlan.ShowModal();
					break;
				case "VyberSpisUzel_Click":
					FrmCisSpisovyUzel frmCisSpisovyUzel = new FrmCisSpisovyUzel();
					cisSpisovyUzelViewModel = new CisSpisovyUzelViewModel(dbContext, this, frmCisSpisovyUzel, IcoMajitele);
					frmCisSpisovyUzel.DataContext = cisSpisovyUzelViewModel;
					if (cisSpisovyUzelViewModel.SpisovyUzel != null)
						if (cisSpisovyUzelViewModel.SpisovyUzel.Count > 0)
							frmCisSpisovyUzel.ShowModal();
					break;
				case "VyberDruhu_Click":
					FrmCisDruhPriloh frmCisDruhPriloh = new FrmCisDruhPriloh();
					cisDruhPrilohViewModel = new CisDruhPrilohViewModel(dbContext, this, frmCisDruhPriloh, IcoMajitele);
					frmCisDruhPriloh.DataContext = cisDruhPrilohViewModel;
					if (cisDruhPrilohViewModel.DruhPriloh != null)
						if (cisDruhPrilohViewModel.DruhPriloh.Count > 0)
							frmCisDruhPriloh.ShowModal();
					break;
				case "VyberVypraveniDs_Click":
					FrmCisZpusVypraveni frmCisZpusVypraveniDs = new FrmCisZpusVypraveni();
					// The delivery-method view model also receives the name of a NastaveniAplikace
					// foreign key. The four delivery cases pass ZpusobVypDsId, ZpusobVypElId,
					// ZpusobVypPostovniId and ZpusobVypDorucId.
					cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, frmCisZpusVypraveniDs, "ZpusobVypDsId", IcoMajitele);
					frmCisZpusVypraveniDs.DataContext = cisZpusVypraveniViewModel;
					if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
						if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
							frmCisZpusVypraveniDs.ShowModal();
					break;
				case "VyberVypraveniEl_Click":
					FrmCisZpusVypraveni frmCisZpusVypraveniEl = new FrmCisZpusVypraveni();
					cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, frmCisZpusVypraveniEl, "ZpusobVypElId", IcoMajitele);
					frmCisZpusVypraveniEl.DataContext = cisZpusVypraveniViewModel;
					if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
						if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
							frmCisZpusVypraveniEl.ShowModal();
					break;
				case "VyberVypraveniPa_Click":
					FrmCisZpusVypraveni frmCisZpusVypraveniPa = new FrmCisZpusVypraveni();
					cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, frmCisZpusVypraveniPa, "ZpusobVypPostovniId", IcoMajitele);
					frmCisZpusVypraveniPa.DataContext = cisZpusVypraveniViewModel;
					if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
						if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
							frmCisZpusVypraveniPa.ShowModal();
					break;
				case "VyberVypraveniDa_Click":
					FrmCisZpusVypraveni frmCisZpusVypraveniDo = new FrmCisZpusVypraveni();
					cisZpusVypraveniViewModel = new CisZpusVypraveniViewModel(dbContext, this, frmCisZpusVypraveniDo, "ZpusobVypDorucId", IcoMajitele);
					frmCisZpusVypraveniDo.DataContext = cisZpusVypraveniViewModel;
					if (cisZpusVypraveniViewModel.ZpusobVypraveni != null)
						if (cisZpusVypraveniViewModel.ZpusobVypraveni.Count > 0)
							frmCisZpusVypraveniDo.ShowModal();
					break;
				default:
					break;
			}
		}


		public event PropertyChangedEventHandler PropertyChanged;
		/// <summary>
		/// Raises PropertyChanged whether or not the value changed. Every caller here passes the
		/// property name explicitly.
		/// </summary>
		private void NotifyPropertyChanged([CallerMemberName] string propertyName = "")
		{
			if (PropertyChanged != null)
			{
				PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
			}
		}

		/// <summary>
		/// Stores the value and raises PropertyChanged only when Equals reports a difference, and
		/// returns whether it changed. Example: setting EnableIdetable to true twice raises the
		/// event only once.
		/// </summary>
		protected bool SetProperty<T>(ref T field, T newValue, [CallerMemberName] string propertyName = null)
		{
			if (!Equals(field, newValue))
			{
				field = newValue;
				PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
				return true;
			}

			return false;
		}
	}
}
