/*
 * Builds the client's left-hand navigation tree and runs the start-up checks that decide which
 * branches it may contain. CreateNavigationMenu first calls the private tests. They look for
 * required tables in the IDM and fenix2 storages, check the fenix storage's connection settings
 * and read stored flags, and they cache their results in static fields. It then assembles
 * TreeNavigationItem roots, each gated by a licence feature, a session function right or one of
 * those cached flags. It fills them from OVM, AIS and application rows loaded through the data
 * classes. Helper methods supply icon resource paths and strip combining accents from trace
 * messages.
 */
using System;
using System.Collections.Generic;
using System.Data;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.License;
using Syvafen.Fenix.Croseus;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Controllers;
using Syvafen.IDM.Client.Forms;
using Syvafen.IDM.Data;
using Syvafen.ORS.Data;

namespace Syvafen.IDM.Client.Business
  {
  /// <summary>
  /// Every member except TestPripojeniX is static, so the cached flags below survive between calls
  /// to CreateNavigationMenu for the life of the process. Each call recomputes them before building
  /// a new tree.
  /// </summary>
  public sealed class Common
    {
    /// <summary>
    /// Full path to the external tool executable, built by DejCestuProSau. It is assigned only when
    /// _zobrazitNabidkuFenixI is true and stays null otherwise. It is read only inside the matching
    /// branch of CreateNavigationMenu, so that branch always sees a value set in the same call.
    /// </summary>
    private  static String _cestaSauKomplet;

    /// <summary>
    /// Gated flag for the fenix2 part of the menu. TestTabulekProJad sets it from the table test,
    /// both ZiskatSqlConfig helpers clear it when a configuration cannot be created, and
    /// CreateNavigationMenu clears it when the session lacks the NabidkaFenix1 right.
    /// </summary>
    private static Boolean _zobrazitNabidkuFenixII = false;
    /// <summary>
    /// Set by TestUlozisteFenixI on every menu build. It is true only when the session has the
    /// NabidkaFenix1 right and the fenix storage has a usable database name and data source.
    /// </summary>
    private static Boolean _zobrazitNabidkuFenixI = false;
    /// <summary>
    /// Result of TestStrukturyOrsVerze770. When it is false, CreateNavigationMenu ends the process
    /// before any menu is built.
    /// </summary>
    private static Boolean _spravnaStrukturaTabulekOrs770 = false;

    /// <summary>
    /// Subkey under the current user's registry hive that DejOdbcConnectStringFenix opens. The
    /// constants after it are the names of the values read from that key.
    /// </summary>
    private const String _conSpolNodeLogin = @"Software\PVT\Fenix\!Spol\Login";
    private const String _conDatabase = "Database";
    private const String _conDbDatabase = "DbDatabase";
    private const String _conDbServer = "DbServer";
    private const String _conDbLogin = "DbLogin";
    /// <summary>
    /// Value name whose content is passed to CtiPisHeslo rather than read directly.
    /// </summary>
    private const String _conDbHeslo = "pwl";

    /// <summary>
    /// Read from the sau_uziv_nast table by JeZapnutoExterniIdm. It is passed to several ucFenix1
    /// nodes, and while it is true the rights-copying node is left out of the menu.
    /// </summary>
    private static bool _externiIdm = false;
    /// <summary>
    /// Starts as true. UseTempPwdSetting keeps true whenever it cannot read the stored setting, so
    /// true is the fallback.
    /// </summary>
    private static bool _useTempPwdSetting = true;

    /// <summary>
    /// Vytvoření stromu pro navigaci vlevo
    /// </summary>
    /// <param name="zobrazitNabidkuFenixII"></param>
    /// <returns></returns>
    public static List<TreeNavigationItem> CreateNavigationMenu(ref bool zobrazitNabidkuFenixII)
      {
        // These three licence flags start false and are filled from LicenseHolder below. They
        // decide which OVM, application and settings subtrees can appear at all.
        bool mozneZobrazitKoncoveAplikace = false;
        bool mozneZobrazitInterniRole = false;
        bool mozneZobrazitNastaveni = false;

        // The table-structure check must run before anything else. Without the table it tests for,
        // the tree is never built, because the branch below stops the process.
        _spravnaStrukturaTabulekOrs770 = TestStrukturyOrsVerze770();
        if (_spravnaStrukturaTabulekOrs770==false)
          {
            System.Windows.MessageBox.Show("V databázi KZR neexistují přejmenované tabulky pro organizační strukturu." + Environment.NewLine + Environment.NewLine +
                                           "Úlohu nelze spustit.", "Test prejmenovanych tabulek pro ORS od verze 7.70", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Asterisk);
            // Environment.Exit ends the whole process with exit code 0. In this case the method
            // never returns and the caller receives no tree.
            Environment.Exit(0);  //definitivní ukončení aplikace IDM
          }

         

        // The caller's ref argument receives the raw table test here. TestTabulekProJad also
        // writes _zobrazitNabidkuFenixII itself, and that field is narrowed by the rights check
        // further down.
        zobrazitNabidkuFenixII = TestTabulekProJad();
        // This must run before UseTempPwdSetting, which returns early unless this field is true.
        // Calling them in the other order would read the value left by the previous build, which
        // is false on the first build.
        _zobrazitNabidkuFenixI = TestUlozisteFenixI(); 

        // This can show a message box and return false when the fenix storage has no usable
        // settings. For a database type other than MicrosoftSql or Oracle it throws
        // NotImplementedException, and nothing here catches it.
        _externiIdm = JeZapnutoExterniIdm();
        _useTempPwdSetting = UseTempPwdSetting();

        if (_zobrazitNabidkuFenixI == true)
          {
            // DejCestuProSau returns an empty string when no path is stored, so the run-tool node
            // later receives either an empty string or a full executable path.
            _cestaSauKomplet = DejCestuProSau();
          }

        // The same NabidkaFenix1 right also gates _zobrazitNabidkuFenixI inside
        // TestUlozisteFenixI. The fenix2 branch below therefore needs both its tables and this
        // right.
        if (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int) Syvafen.IDM.Client.enAplikacniFunkce.NabidkaFenix1) == false)
          {
            _zobrazitNabidkuFenixII = false;
          }




        // Roots are appended in a fixed order: the OVM root, the combined fenix root, the
        // employees root, then the settings root. Each is added only when its own conditions hold.
        List<TreeNavigationItem> roots = new List<TreeNavigationItem>();
        
        // Each licence check is made once per build, and the three results are reused throughout
        // the method.
        mozneZobrazitKoncoveAplikace = Syvafen.Core.License.LicenseHolder.IsFeatureLicensed(LicensedFeature.IDMKoncoveAplikace);
        mozneZobrazitInterniRole = Syvafen.Core.License.LicenseHolder.IsFeatureLicensed(LicensedFeature.IDMInterniRole);
        mozneZobrazitNastaveni = Syvafen.Core.License.LicenseHolder.IsFeatureLicensed(LicensedFeature.IDMObecne);

        // Organy verejne moci
        if (mozneZobrazitKoncoveAplikace || mozneZobrazitInterniRole)
          {
            // The OVM root exists only if at least one of the two licences is present. Its
            // overview controller receives both licence flags so it can limit what it shows.
            TreeNavigationItem root_ovm = new TreeNavigationItem(enTypPolozkyMenu.RootOrganVerejneMoci,
                                                                 new ucOvmController(enTypZobrazeni.Prehled, null, mozneZobrazitKoncoveAplikace, mozneZobrazitInterniRole), null) { IsExpanded = true };
            TreeViewItemProps.SetItemImageName(root_ovm, Common.DejCestuKIkone16(enIkona16.OrganyVerejneMoci));

            
            // Iterates only the rows returned by FindActiveOvm. Each row is wrapped in an OVM
            // business object before the visibility test.
            foreach (DataRowView row_ovm in new OvmData().FindActiveOvm().DefaultView)
              {
                OVM ovm = new OVM(row_ovm.Row);
                // An OVM is shown when the session may see all OVMs. Otherwise it is shown only
                // when the session may see subordinate OVMs and the logged-in employee is an
                // active employee of this OVM. Any other OVM is skipped together with its whole
                // subtree.
                if (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int) Syvafen.IDM.Client.enAplikacniFunkce.PrehledVsechOvm) ||
                   (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int)Syvafen.IDM.Client.enAplikacniFunkce.PrehledPodrizenychOvm) &&
                   ovm.ContainsActiveEmployee(Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec)))
                  {
                    TreeNavigationItem tniOvm = new TreeNavigationItem(enTypPolozkyMenu.OrganVerejneMoci, new ucOvmController(enTypZobrazeni.Detail, ovm), ovm) { DetailObject = ovm };
                    TreeViewItemProps.SetItemImageName(tniOvm, Common.DejCestuKIkone16(enIkona16.OrganyVerejneMoci));


                    // The statutory-log node depends on the end-application licence. The
                    // user-agenda node on the next statement is added for every visible OVM.
                    if (mozneZobrazitKoncoveAplikace)
                      {
                        tniOvm.Items.Add(new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucZakonnyLogController(ovm), ovm));
                      }

                    tniOvm.Items.Add(new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucAgendyUzivateluController(ovm), ovm));

                    // AIS
                    TreeNavigationItem root_ais = new TreeNavigationItem(enTypPolozkyMenu.RootAgendovyInformacniSystem, new ucAisController(enTypZobrazeni.Prehled, ovm, null, true), ovm);
                    // The AIS root is created for every visible OVM and added further down even
                    // when the OVM has no active AIS, in which case it has no children.
                    TreeViewItemProps.SetItemImageName(root_ais, Common.DejCestuKIkone16(enIkona16.AgendoveInformacniSystemy));

                    // Only active AIS rows belonging to this OVM's IdOVM are loaded.
                    foreach (DataRowView row_ais in new AisData().FindActiveAis(ovm.IdOVM).DefaultView)
                      {
                        Ais ais = new Ais(row_ais.Row);

                        TreeNavigationItem tniAis = new TreeNavigationItem(enTypPolozkyMenu.AgendovyInformacniSystem,
                                                                           new ucAisController(enTypZobrazeni.Detail, ovm, ais, true), ovm) { DetailObject = ais };
                        TreeViewItemProps.SetItemImageName(tniAis, Common.DejCestuKIkone16(enIkona16.AgendoveInformacniSystemy));
                        // The name is trimmed and upper-cased before an ordinal comparison, so one
                        // literal matches any casing and surrounding spaces. For example, a name
                        // stored with mixed case and a trailing space still selects the else
                        // branch. Compare returning non-zero means the name differs, which sends
                        // ordinary AIS to the first branch.
                        if (String.Compare(ais.Nazev.Trim().ToUpper(), "HELIOS VIEW") != 0)
                          //je uvedený AIS HELIOS VIEW ?
                          {
                            // For an ordinary AIS, the operation-log node requires the
                            // end-application licence.
                            if (mozneZobrazitKoncoveAplikace)
                              //dle HELIOS UI jsou mozna nejaka prava
                              {
                                tniAis.Items.Add(new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace,
                                                                        new ucProvozniLogController(ais), ovm));
                              }
                          }
                        else
                          {
                            // For the specially named AIS, the operation-log node depends only on
                            // whether a certificate is recorded for this AIS, not on the licence.
                            Certifikat certifikat = new Certifikat();
                            certifikat.DejCertifikatAisu(ais.IdAis);
                            if (certifikat.Existuje())
                              {
                                tniAis.Items.Add(new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace,
                                                                        new ucProvozniLogController(ais), ovm));
                              }
                          }

                        // The second child depends on the same name test again. The specially
                        // named AIS gets an access-reason overview node, and every other AIS gets
                        // a scheduler node bound to that AIS. Both need the end-application
                        // licence.
                        if (mozneZobrazitKoncoveAplikace)
                          {
                            if (String.Compare(ais.Nazev.Trim().ToUpper(), "HELIOS VIEW") == 0)
                              //je uvedený AIS HELIOS VIEW ?
                              {
                                TreeNavigationItem tniSchedulerDuvody = new TreeNavigationItem(enTypPolozkyMenu.DuvodPristupu, new ucDuvodPristupuControler(enTypZobrazeni.Prehled, false), ovm);
                                TreeViewItemProps.SetItemImageName(tniSchedulerDuvody, Common.DejCestuKIkone16(enIkona16.License));
                                tniAis.Items.Add(tniSchedulerDuvody);
                              }
                            else
                              {
                                TreeNavigationItem tniSchedulerOther = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucSchedulerController(enTypZobrazeni.Prehled, ais, false), ovm);
                                TreeViewItemProps.SetItemImageName(tniSchedulerOther, Common.DejCestuKIkone16(enIkona16.Scheduler));
                                tniAis.Items.Add(tniSchedulerOther);
                              }
                          }

                        // Aplikace
                        foreach (DataRowView row_apl in new AplikaceData().FindActiveApps(ais.IdAis).DefaultView)
                          {
                            // Each active application of the AIS becomes a detail node. Its
                            // children are added before the node itself is attached to the AIS
                            // node.
                            Aplikace aplikace = new Aplikace(row_apl.Row);
                            TreeNavigationItem tniApl = new TreeNavigationItem(enTypPolozkyMenu.AplikaceInformacnihoSystemu,
                                                                               new ucAplikaceController(enTypZobrazeni.Detail, ais, aplikace, true), ovm) { DetailObject = aplikace };
                            TreeViewItemProps.SetItemImageName(tniApl, Common.DejCestuKIkone16(enIkona16.Aplikace));

                            // tvorba menu a podmenu povoleno jaen pokud  firma dodala prislusnou licenci
                            if (mozneZobrazitKoncoveAplikace)
                              {
                                // The permissions overview for the application needs the
                                // end-application licence. The internal-roles node below needs the
                                // internal-roles licence, so an application can end up with zero,
                                // one or two children.
                                TreeNavigationItem tniOpr = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace,
                                                                                   new ucOpravneniController(enTypZobrazeni.Prehled, aplikace), ovm);
                                TreeViewItemProps.SetItemImageName(tniOpr, Common.DejCestuKIkone16(enIkona16.Opravneni));
                                tniApl.Items.Add(tniOpr);
                              }
                            if (mozneZobrazitInterniRole)
                              {
                                TreeNavigationItem tniApFn = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace,
                                                                                   new ucInterniRoleController(enTypZobrazeni.Prehled, aplikace, null), ovm);
                                TreeViewItemProps.SetItemImageName(tniApFn, Common.DejCestuKIkone16(enIkona16.Zabezpeceni));
                                tniApl.Items.Add(tniApFn);
                              }
                            tniAis.Items.Add(tniApl);
                          }
                        // The AIS node is attached only after all its application nodes are built,
                        // so it is complete when added.
                        root_ais.Items.Add(tniAis);
                      }
                    tniOvm.Items.Add(root_ais);

                    // The IDM branch, with its physical and logical structure nodes, appears only
                    // with the internal-roles licence. It is further split by two session rights.
                    if (mozneZobrazitInterniRole)
                      {
                        // This node is created with a null detail object, unlike the OVM-specific
                        // nodes around it.
                        TreeNavigationItem tniIdm = new TreeNavigationItem(enTypPolozkyMenu.AplikaceInformacnihoSystemu, new ucFenix1("IDM"), null);
                        TreeViewItemProps.SetItemImageName(tniIdm, Common.DejCestuKIkone16(enIkona16.ISZR));
                        tniOvm.Items.Add(tniIdm);

                        // The physical-structure subtree and its five overview nodes need the
                        // SpravaFyzickeStruktury right. Each node is bound to the current OVM with
                        // no selected item.
                        if (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int) Syvafen.IDM.Client.enAplikacniFunkce.SpravaFyzickeStruktury))
                          {
                            // FYZICKA STRUKTURA
                            TreeNavigationItem root_fyzStruktura = new TreeNavigationItem(enTypPolozkyMenu.RootOrganizacniStruktura, new ucFyzickaStrukturaController(ovm), ovm);
                            TreeViewItemProps.SetItemImageName(root_fyzStruktura, Common.DejCestuKIkone16(enIkona16.FyzickaStruktura));

                            TreeNavigationItem tni_arealy = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucArealyController(enTypZobrazeni.Prehled, ovm, null, false), ovm);
                            TreeViewItemProps.SetItemImageName(tni_arealy, Common.DejCestuKIkone16(enIkona16.Arealy));
                            root_fyzStruktura.Items.Add(tni_arealy);

                            TreeNavigationItem tni_budovy = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucBudovyController(enTypZobrazeni.Prehled, ovm, null, false), ovm);
                            TreeViewItemProps.SetItemImageName(tni_budovy, Common.DejCestuKIkone16(enIkona16.Budovy));
                            root_fyzStruktura.Items.Add(tni_budovy);

                            TreeNavigationItem tni_castibudov = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucCastiBudovController(enTypZobrazeni.Prehled, ovm, null, false), ovm);
                            TreeViewItemProps.SetItemImageName(tni_castibudov, Common.DejCestuKIkone16(enIkona16.CastBudov));
                            root_fyzStruktura.Items.Add(tni_castibudov);

                            TreeNavigationItem tni_mistnosti = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucMistnostiController(enTypZobrazeni.Prehled, ovm, null, false), ovm);
                            TreeViewItemProps.SetItemImageName(tni_mistnosti, Common.DejCestuKIkone16(enIkona16.Mistnosti));
                            root_fyzStruktura.Items.Add(tni_mistnosti);

                            TreeNavigationItem tni_user = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucStanovisteController(enTypZobrazeni.Prehled, ovm, null, false), ovm);
                            TreeViewItemProps.SetItemImageName(tni_user, Common.DejCestuKIkone16(enIkona16.Stanoviste));
                            root_fyzStruktura.Items.Add(tni_user);

                            // The physical-structure subtree goes under the IDM node, not directly
                            // under the OVM node.
                            tniIdm.Items.Add(root_fyzStruktura);
                          }

                        // The logical-structure subtree needs the separate SpravaLogickeStruktury
                        // right, so a session can see either subtree, both or neither.
                        if (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int) Syvafen.IDM.Client.enAplikacniFunkce.SpravaLogickeStruktury))
                          {
                            // LOGICKA STRUKTURA
                            TreeNavigationItem root_logStruktura = new TreeNavigationItem(enTypPolozkyMenu.RootOrganizacniStruktura, new ucLogickaStrukturaController(ovm), ovm);
                            TreeViewItemProps.SetItemImageName(root_logStruktura, Common.DejCestuKIkone16(enIkona16.LogickaStruktura));

                            TreeNavigationItem tni_orgjednot = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucOrgJednotkyController(enTypZobrazeni.Prehled, ovm, null, false), ovm);
                            TreeViewItemProps.SetItemImageName(tni_orgjednot, Common.DejCestuKIkone16(enIkona16.OrganizacniJednotky));
                            root_logStruktura.Items.Add(tni_orgjednot);

                            TreeNavigationItem tni_funkce = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucFunkceController(enTypZobrazeni.Prehled, ovm, null, false), ovm);
                            TreeViewItemProps.SetItemImageName(tni_funkce, Common.DejCestuKIkone16(enIkona16.Funkce));
                            root_logStruktura.Items.Add(tni_funkce);

                            TreeNavigationItem tni_uvazky = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucUvazkyController(enTypZobrazeni.Prehled, ovm, null), ovm);
                            TreeViewItemProps.SetItemImageName(tni_uvazky, Common.DejCestuKIkone16(enIkona16.Uvazek));
                            root_logStruktura.Items.Add(tni_uvazky);

                            TreeNavigationItem tni_okruhyPusobnosti = new TreeNavigationItem(enTypPolozkyMenu.KoncovaAplikace, new ucOkruhyPusobnostiController(enTypZobrazeni.Prehled, ovm, null), ovm);
                            TreeViewItemProps.SetItemImageName(tni_okruhyPusobnosti, Common.DejCestuKIkone16(enIkona16.OkruhyPusobnosti));
                            root_logStruktura.Items.Add(tni_okruhyPusobnosti);

                            // As with the physical structure, this subtree hangs under the IDM
                            // node.
                            tniIdm.Items.Add(root_logStruktura);
                          }
                      }
                    // Only OVMs that passed the visibility test above reach this line, so the OVM
                    // root's children are exactly the OVMs the session may see, plus the nodes
                    // added next.
                    root_ovm.Items.Add(tniOvm);
                  }
              }

            // The certificate and agenda-activity nodes go under the OVM root whatever OVMs were
            // added. They need only the end-application licence.
            if (mozneZobrazitKoncoveAplikace)
              {
                // Certifikáty - Certifikáty
                TreeNavigationItem root_certifikaty = new TreeNavigationItem(enTypPolozkyMenu.Root, new ucCertifikatyController(enTypZobrazeni.Prehled), null);
                TreeViewItemProps.SetItemImageName(root_certifikaty, Common.DejCestuKIkone16(enIkona16.Certifikaty));
                root_ovm.Items.Add(root_certifikaty);



                TreeNavigationItem root_agendovaCinnost = new TreeNavigationItem(enTypPolozkyMenu.Root, new ucAgendoveCinnostiController(), null);
                TreeViewItemProps.SetItemImageName(root_agendovaCinnost, Common.DejCestuKIkone16(enIkona16.Agendy));
                root_ovm.Items.Add(root_agendovaCinnost);
              }


            // The OVM root is published if the session sees all OVMs, or if it sees subordinate
            // OVMs and the root has at least one child. For example, with the end-application
            // licence and no matching OVM, the certificate and agenda nodes make Count equal 2, so
            // the root still appears.
            if ((Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int) Syvafen.IDM.Client.enAplikacniFunkce.PrehledVsechOvm) ||
               (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int)Syvafen.IDM.Client.enAplikacniFunkce.PrehledPodrizenychOvm) && root_ovm.Items.Count > 0)))
              {
                roots.Add(root_ovm);
              }
          }



        // Every root built from here on, including fenix, employees and settings, requires the
        // right to see all OVMs. A session without that right gets at most the OVM root.
        if (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int) Syvafen.IDM.Client.enAplikacniFunkce.PrehledVsechOvm))
          {
            
            // root_fenix stays null unless one of the two flags is true. The two branches below
            // run only when their own flag is true, so they never dereference a null root.
            TreeNavigationItem root_fenix = null;

            if (_zobrazitNabidkuFenixI || _zobrazitNabidkuFenixII)
              {
                root_fenix = new TreeNavigationItem(enTypPolozkyMenu.Root, new ucFenix1("JAD"), null);
                TreeViewItemProps.SetItemImageName(root_fenix, Common.DejCestuKIkone16(enIkona16.Fenixy));
                roots.Add(root_fenix);
              }


            #region ==> Helios Fenix I (dle licence)
            // This branch is shown when TestUlozisteFenixI succeeded, which also implies the
            // NabidkaFenix1 right and that the SAU path was loaded at the top of this call.
            if (_zobrazitNabidkuFenixI)
              {
                TreeNavigationItem root_fenix1New = new TreeNavigationItem(enTypPolozkyMenu.Root, new ucFenix1("Helios Fenix"), null);
                TreeViewItemProps.SetItemImageName(root_fenix1New, Common.DejCestuKIkone16(enIkona16.Fenixy));
                // The new node hangs under the combined root created above, not directly in roots.
                root_fenix.Items.Add(root_fenix1New);

                TreeNavigationItem tniSchedulerUloha = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Úloha"), null);
                TreeViewItemProps.SetItemImageName(tniSchedulerUloha, Common.DejCestuKIkone16(enIkona16.Uloha));
                root_fenix1New.Items.Add(tniSchedulerUloha);
                // The external-IDM flag goes to the controller, which also receives the form type
                // to open. The null argument leaves the second slot empty.
                TreeNavigationItem tnisauEditFenixSau = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Správa aplikací a uživatelů", null, typeof(frmFenix1SpravaAplUziv), _externiIdm), null);
                TreeViewItemProps.SetItemImageName(tnisauEditFenixSau, Common.DejCestuKIkone16(enIkona16.SpravaUziv));
                tniSchedulerUloha.Items.Add(tnisauEditFenixSau);

                // The rights-copying node, which names an executable instead of a form type, is
                // offered only when external IDM is off.
                if (_externiIdm == false)
                {
                    TreeNavigationItem tnisauKopirovaniPrav = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUlohaExe, new ucFenix1("Kopírování práv...", "NSAU.exe"), null);
                    TreeViewItemProps.SetItemImageName(tnisauKopirovaniPrav, Common.DejCestuKIkone16(enIkona16.Kopirovani));
                    tniSchedulerUloha.Items.Add(tnisauKopirovaniPrav);
                }


                // These nodes pass only a label, a null second argument and a form type. Unlike
                // their neighbours, they receive no external-IDM flag.
                TreeNavigationItem tnisauSkupOrg = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Oprávnění podle skupin organizací", null, typeof(frmFenix1SkupOrg)), null);
                TreeViewItemProps.SetItemImageName(tnisauSkupOrg, Common.DejCestuKIkone16(enIkona16.PravaSkupOrg));
                tniSchedulerUloha.Items.Add(tnisauSkupOrg);
                TreeNavigationItem tnisauLogin = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Automatické přihlášení", null, typeof(frmFenix1AutoLogin), _externiIdm), null);
                TreeViewItemProps.SetItemImageName(tnisauLogin, Common.DejCestuKIkone16(enIkona16.Prihlaseni));
                tniSchedulerUloha.Items.Add(tnisauLogin);
                TreeNavigationItem tnisauPristup = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Omezení přístupu", null, typeof(frmFenix1SauZamek)), null);
                TreeViewItemProps.SetItemImageName(tnisauPristup, Common.DejCestuKIkone16(enIkona16.Zamek));
                tniSchedulerUloha.Items.Add(tnisauPristup);
                TreeNavigationItem tnisauSestavy = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Šablony organizace", null, typeof(frmFenix1Sablony)), null);
                TreeViewItemProps.SetItemImageName(tnisauSestavy, Common.DejCestuKIkone16(enIkona16.Sablony));
                tniSchedulerUloha.Items.Add(tnisauSestavy);


                // The storage node is only a grouping node with a label. Its two children below
                // carry the form types.
                TreeNavigationItem tnisauUloziste = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Úložiště souborů"), null);
                TreeViewItemProps.SetItemImageName(tnisauUloziste, Common.DejCestuKIkone16(enIkona16.Uloziste));
                tniSchedulerUloha.Items.Add(tnisauUloziste);
                TreeNavigationItem tnisauOUlozisti = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("O úložišti", null, typeof(frmFenix1Oulozisti)), null);
                TreeViewItemProps.SetItemImageName(tnisauOUlozisti, Common.DejCestuKIkone16(enIkona16.Informace));
                tnisauUloziste.Items.Add(tnisauOUlozisti);
                TreeNavigationItem tnisauNastaviUloziste = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Nastavení úložiště", null, typeof(frmFenix1NastavUloziste)), null);
                TreeViewItemProps.SetItemImageName(tnisauNastaviUloziste, Common.DejCestuKIkone16(enIkona16.Servis));
                tnisauUloziste.Items.Add(tnisauNastaviUloziste);


                TreeNavigationItem tnisauEditLicence = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Licenční čísla", null, typeof(frmFenix1Licence)), null);
                TreeViewItemProps.SetItemImageName(tnisauEditLicence, Common.DejCestuKIkone16(enIkona16.License));
                tniSchedulerUloha.Items.Add(tnisauEditLicence);
                TreeNavigationItem tnisauEditLicZaznam = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Licenční záznam", null, typeof(frmFenix1LicencniZaznam)), null);
                TreeViewItemProps.SetItemImageName(tnisauEditLicZaznam, Common.DejCestuKIkone16(enIkona16.License));
                tniSchedulerUloha.Items.Add(tnisauEditLicZaznam);
                TreeNavigationItem tnisauPripojeni = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Připojení k ISZR", null, typeof(frmFenix1NastaveniZR)), null);
                TreeViewItemProps.SetItemImageName(tnisauPripojeni, Common.DejCestuKIkone16(enIkona16.ISZR));
                tniSchedulerUloha.Items.Add(tnisauPripojeni);
                // The node receives the path computed at the top of this call. It may be an empty
                // string when no path is stored in the settings table.
                TreeNavigationItem tnisauExe = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUlohaExe, new ucFenix1("Spuštění SAU...", _cestaSauKomplet), null);
                TreeViewItemProps.SetItemImageName(tnisauExe, Common.DejCestuKIkone16(enIkona16.Sau));
                tniSchedulerUloha.Items.Add(tnisauExe);

                TreeNavigationItem tnisauNastaveniCrseusu = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUloha, new ucFenix1("Nastavení vazby na Croseus", null, typeof(frmCroseusNastaveni)), null);
                TreeViewItemProps.SetItemImageName(tnisauNastaveniCrseusu, Common.DejCestuKIkone16(enIkona16.Sau));
                tniSchedulerUloha.Items.Add(tnisauNastaveniCrseusu);



                // This node uses a constructor overload taking a bool in place of a path or form
                // type.
                TreeNavigationItem tnisauTestWsIdm = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUlohaExe, new ucFenix1("Test web. služby WsIdm",true), null);
                TreeViewItemProps.SetItemImageName(tnisauTestWsIdm, Common.DejCestuKIkone16(enIkona16.ISZR));
                tniSchedulerUloha.Items.Add(tnisauTestWsIdm);


                // The code-list group nodes below receive business objects as data sources, some
                // with a form type and the external-IDM flag.
                TreeNavigationItem tniSchedulerCiselniky = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Číselníky"), null);
                TreeViewItemProps.SetItemImageName(tniSchedulerCiselniky, Common.DejCestuKIkone16(enIkona16.Scheduler));
                root_fenix1New.Items.Add(tniSchedulerCiselniky);
                TreeNavigationItem tnisauMajitel = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Majitelé", new Fenix1Majitel(), typeof(frmFenix1Majitel), _externiIdm), null);
                TreeViewItemProps.SetItemImageName(tnisauMajitel, Common.DejCestuKIkone16(enIkona16.Majitel));
                tniSchedulerCiselniky.Items.Add(tnisauMajitel);
                // The users node is the only one here that also receives the temporary-password
                // setting read by UseTempPwdSetting.
                TreeNavigationItem tnisauUziv = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Uživatelé", new Fenix1Uzivatel(), typeof(frmFenix1Uzivatel), _externiIdm, _useTempPwdSetting), null);
                TreeViewItemProps.SetItemImageName(tnisauUziv, Common.DejCestuKIkone16(enIkona16.Uzivatel2));
                // Tag is set to an empty string on this node only. No other node in this method is
                // given a Tag.
                tnisauUziv.Tag = "";
                tniSchedulerCiselniky.Items.Add(tnisauUziv);
                TreeNavigationItem tnisauApl = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Aplikace", new Fenix1Aplikace()), null);
                TreeViewItemProps.SetItemImageName(tnisauApl, Common.DejCestuKIkone16(enIkona16.Aplikace));
                tniSchedulerCiselniky.Items.Add(tnisauApl);
                TreeNavigationItem tnisauAplSkup = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Skupiny funkcí", new Fenix1Aplskup(), typeof(frmFenix1AplSkup), _externiIdm), null);
                TreeViewItemProps.SetItemImageName(tnisauAplSkup, Common.DejCestuKIkone16(enIkona16.Aplikace2));
                tniSchedulerCiselniky.Items.Add(tnisauAplSkup);
                TreeNavigationItem tnisauDat = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Tabulky", new Fenix1Tabulka()), null);
                TreeViewItemProps.SetItemImageName(tnisauDat, Common.DejCestuKIkone16(enIkona16.Tabulky));
                tniSchedulerCiselniky.Items.Add(tnisauDat);

               

                TreeNavigationItem tniSchedulerData = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Data"), null);
                TreeViewItemProps.SetItemImageName(tniSchedulerData, Common.DejCestuKIkone16(enIkona16.Data));
                root_fenix1New.Items.Add(tniSchedulerData);
                // The backup node is typed Fenix1SauUlohaExe and given an executable file name
                // instead of a form type.
                TreeNavigationItem tnisauUzivPrava = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUlohaExe, new ucFenix1("Záloha databáze", "Zalohovani.exe"), null);
                TreeViewItemProps.SetItemImageName(tnisauUzivPrava, Common.DejCestuKIkone16(enIkona16.ZalohaDB));
                tniSchedulerData.Items.Add(tnisauUzivPrava);
              }
            #endregion

            #region ==> Helios Fenix II (dle příslušnosti u uživatele)
            // This checks the field, which includes the NabidkaFenix1 rights check, rather than
            // the ref argument.
            if (_zobrazitNabidkuFenixII)
              {
                zobrazitNabidkuFenixII = true;
                TreeNavigationItem root_fenix2New = new TreeNavigationItem(enTypPolozkyMenu.Fenix2Fenixy, new ucFenix2FenixyController(), null);
                TreeViewItemProps.SetItemImageName(root_fenix2New, Common.DejCestuKIkone16(enIkona16.Fenixy));

                // Lists the fenix entries with a false argument and builds one detail node per
                // entry, each with its own application children.
                foreach (Fenix2Fenix fenix in Fenix2FenixyData.SeznamFenixu(false))
                  {
                    TreeNavigationItem root_fenix2NewFenixy = new TreeNavigationItem(enTypPolozkyMenu.Fenix2FenixUzel, new ucFenix2FenixyController(enTypZobrazeni.Detail, fenix, true), null);
                    TreeViewItemProps.SetItemImageName(root_fenix2NewFenixy, Common.DejCestuKIkone16(enIkona16.Fenixy));


                    // Applications are listed per entry by IdFenix, with the same false argument
                    // and a null third argument. Each becomes a detail node under its entry.
                    foreach (Fenix2Aplikace aplikace in Fenix2AplikaceData.SeznamAplikaciProJedenFenix(fenix.IdFenix, false, null))
                      {
                        TreeNavigationItem root_fenix2New1 = new TreeNavigationItem(enTypPolozkyMenu.Fenix2Aplikace, new ucFenix2AplikaceController(enTypZobrazeni.Detail, aplikace, fenix, true), null);
                        TreeViewItemProps.SetItemImageName(root_fenix2New1, Common.DejCestuKIkone16(enIkona16.Aplikace));
                        root_fenix2NewFenixy.Items.Add(root_fenix2New1);
                      }

                    root_fenix2New.Items.Add(root_fenix2NewFenixy);
                  }


                // The internal-applications node is a sibling of the entries overview, and both
                // are added to the combined root only after the loop finishes.
                TreeNavigationItem root_fenix2New2Interni = new TreeNavigationItem(enTypPolozkyMenu.Fenix2Aplikace, new ucFenix2AplikaceInterniController(), null);
                TreeViewItemProps.SetItemImageName(root_fenix2New2Interni, Common.DejCestuKIkone16(enIkona16.AplikaceInterni));
                root_fenix.Items.Add(root_fenix2New);
                root_fenix.Items.Add(root_fenix2New2Interni);
              }

            #endregion

            // The employees root needs the general licence and the SpravaZamestnancu right. Its
            // controller receives both cached flags so it can match the branches built above.
            if (mozneZobrazitNastaveni && Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int) Syvafen.IDM.Client.enAplikacniFunkce.SpravaZamestnancu))
              {
                // Ostatní volby
                TreeNavigationItem rootAd = new TreeNavigationItem(enTypPolozkyMenu.RootZamestnanci, new ucZamestnanciController(enTypZobrazeni.Prehled, null, null, _zobrazitNabidkuFenixII, _zobrazitNabidkuFenixI), null);
                TreeViewItemProps.SetItemImageName(rootAd, Common.DejCestuKIkone16(enIkona16.Zamestnanci));
                roots.Add(rootAd);
              }

            // The settings root needs only the general licence, on top of the right to see all
            // OVMs checked above.
            if (mozneZobrazitNastaveni)
              {
                // Nastavení - Nastavení
                TreeNavigationItem rootNastaveni = new TreeNavigationItem(enTypPolozkyMenu.Root, new ucNastaveniController(), null);
                TreeViewItemProps.SetItemImageName(rootNastaveni, Common.DejCestuKIkone16(enIkona16.Servis));

                // The owners node for IDM and KZR uses the ucFenix1 controller with its own
                // business object, form type and the external-IDM flag.
                TreeNavigationItem tniSchedulerMajitel = new TreeNavigationItem(enTypPolozkyMenu.Scheduler, new ucFenix1("Majitelé v IDM/KZR", new IdmKzrMajitel(),typeof(frmIdmKzrMajitel), _externiIdm), null);
                TreeViewItemProps.SetItemImageName(tniSchedulerMajitel, Common.DejCestuKIkone16(enIkona16.Majitel));
                rootNastaveni.Items.Add(tniSchedulerMajitel);

                TreeNavigationItem rootlic = new TreeNavigationItem(enTypPolozkyMenu.Root, new ucLicenseIdmKzrController(), null);
                TreeViewItemProps.SetItemImageName(rootlic, Common.DejCestuKIkone16(enIkona16.License));
                rootNastaveni.Items.Add(rootlic);


                // This reuses the variable name of the web-service test node in a different scope.
                // It is a separate node whose second argument is a name, not a path.
                TreeNavigationItem tnisauTestWsIdm = new TreeNavigationItem(enTypPolozkyMenu.Fenix1SauUlohaExe, new ucFenix1("Dokumentace", "wikidok"), null);
                TreeViewItemProps.SetItemImageName(tnisauTestWsIdm, Common.DejCestuKIkone16(enIkona16.WikiDokumentace));
                rootNastaveni.Items.Add(tnisauTestWsIdm);

                // Info
                TreeNavigationItem rootInfo = new TreeNavigationItem(enTypPolozkyMenu.Root, new ucInfoController(_zobrazitNabidkuFenixII), null);
                // The info controller receives the gated flag rather than the caller's ref
                // argument.
                TreeViewItemProps.SetItemImageName(rootInfo, Common.DejCestuKIkone16(enIkona16.Informace));
                rootNastaveni.Items.Add(rootInfo);

                roots.Add(rootNastaveni);
              }
          }

        // A trace entry is written once the tree is complete. It is not written when the process
        // exited at the structure check.
        new TraceLog().TraceAction("Menu navigation loaded.", "frmMain");
        return roots;
      }

    /// <summary>
    /// nacte z databaze cestu SAU a vrati ji jako retezec
    /// <returns>Cesta kde je SAU v pocitaci, jinak prazdy retezec</returns>
    /// </summary>
    private static string DejCestuProSau()
      {
        // Starts empty, so a missing setting yields an empty string rather than null.
        string exeFile = string.Empty;
        Fenix1SauNastaveni item = new Fenix1SauNastaveni();
        // Filters the settings table to the single row whose item name is the literal key, then
        // loads it with Select.
        item.AddToFilter(item.GetColumnName("NazevPolozky"), "HA_SAU_cesta");
        item.Select();
        // A null Hodnota, for example when no row matched, becomes an empty string.
        exeFile = (item.Hodnota == null ? "" : item.Hodnota);
        // Only a non-empty folder gets the file name appended. For example, a stored value
        // C:\Tools becomes C:\Tools\SAU.exe. An empty value stays empty, so no bare file name is
        // ever returned.
        if (!String.IsNullOrEmpty(exeFile))
          exeFile += @"\SAU.exe";
        return exeFile;
      }

    /// <summary>
    /// nacte z registru informace o pripojeni a vrati je jako odbc 
    /// </summary>
    /// <returns></returns>
    internal static string DejOdbcConnectStringFenix()
      {
        // The method returns an empty string whenever the subkey is missing or any step throws.
        // Otherwise the result follows the flag checked after the block.
        bool existuje = true;
        try
          {
            if (Microsoft.Win32.Registry.CurrentUser.OpenSubKey(_conSpolNodeLogin) != null)
              {
                Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(_conSpolNodeLogin);
                existuje = true;
                if (Microsoft.Win32.Registry.CurrentUser.OpenSubKey(_conSpolNodeLogin).GetValue(_conDatabase)!=null)
                {
                    key.GetValue(_conDatabase);
                    existuje = false;
                }
                existuje = true;
                if (Microsoft.Win32.Registry.CurrentUser.OpenSubKey(_conSpolNodeLogin).GetValue(_conDbDatabase)!=null)
                {
                    key.GetValue(_conDbDatabase);
                    existuje = false;
                }
                existuje = true;
                if (Microsoft.Win32.Registry.CurrentUser.OpenSubKey(_conSpolNodeLogin).GetValue(_conDbServer)!=null)
                {
                    key.GetValue(_conDbServer);
                    existuje = false;
                }
                existuje = true;
                if (Microsoft.Win32.Registry.CurrentUser.OpenSubKey(_conSpolNodeLogin).GetValue(_conDbLogin)!=null)
                {
                  // Login na databazy je v HELIOS ANSI (dekodovat)
                  key.GetValue(_conDbLogin);
                  existuje = false;  
                }
                existuje = true;
                if (Microsoft.Win32.Registry.CurrentUser.OpenSubKey(_conSpolNodeLogin).GetValue(_conDbHeslo)!=null)
                {
                  CtiPisHeslo(key.GetValue(_conDbHeslo).ToString());
                  existuje = false;
                }
              }
            // Each block resets existuje to true before its own test. Only the last test, for the
            // value named by _conDbHeslo, leaves it false, so that value alone decides whether the
            // literal at the end is returned.
            if (existuje) return "";
          }
        catch (Exception)
          {
            // Any exception, including one thrown inside CtiPisHeslo, turns into an empty string.
            return "";
          }
        return "retezec s udaji";
      }

    /// <summary>
    /// Precte heslo do zasifrovane podoby, nebo opacne. 
    /// "Čtení" = dešifrování.
    /// "Údržba hesla" = šifrování.
    /// </summary>
    /// <param name="Strg">Hodnota.</param>
    /// <returns></returns>
    internal static string CtiPisHeslo(string Strg)
      {

           string tmp = "";
           // The first two characters are parsed as a decimal length, and the result keeps that
           // many characters after them. For example, 05abcdefg becomes abcde. A non-numeric
           // prefix throws FormatException, and a string shorter than the stated length throws
           // ArgumentOutOfRangeException.
           Strg = Strg.Substring(2, int.Parse(Strg.Substring(0, 2)));
                tmp = "";
                for (int i = 1; i <= Strg.Length; i = i + 2)
                  {
                    Strg.Substring(i - 1, 2);
                  }
                Common.Sifruj(tmp);
                return tmp;
      }

    /// <summary>
    /// Returns the first byte of the string in the system default encoding, widened to short. A
    /// character that encodes to several bytes yields only its first byte, and an empty string
    /// throws IndexOutOfRangeException.
    /// </summary>
    private static short Asc(string String)
      {
        return System.Text.Encoding.Default.GetBytes(String)[0];
      }

    /// <summary>
    /// Šifrování
    /// </summary>
    /// <param name="vstup">Hodnota k šifrování</param>
    /// <returns>Zašifrovaná hodnota </returns>
    internal static string Sifruj(string vstup)
      {
        // pri zmene hesla je nutne zmenit taky v USERS.DAT 
        string heslo = "heslo";
        int hLen = heslo.Length;
        int next = 0;

        for (int i = 1; i <= vstup.Length; i++)
          {
            next = Asc(heslo.Substring(i % hLen - hLen * ((i % hLen) == 0 ? 1 : 0), 1) );

            string c1 = ((Asc(vstup.Substring(i, 1)) ) ^ next).ToString();

            System.Text.StringBuilder result = new System.Text.StringBuilder(vstup);
            result.Remove(i, 1);
            result.Insert(i, c1);
            vstup = result.ToString();

          }
        return vstup;
      }

    /// <summary>
    /// Test pripojeni na Fenix.MDB datbazy
    /// </summary>
    /// <param name="connectionString">Retezec pro odbc pripojeni</param>
    /// <param name="chyba">Pokud dojde k chybe, vraci chybovou hlaskou</param>
    /// <returns></returns>
    private bool TestPripojeniX(String connectionString, out String chyba)
      {
        // An empty or null connection string returns false with chyba left empty and no connection
        // attempt. Otherwise the result is true only if Open succeeds, and on failure chyba
        // carries the exception message.
        bool retVal = false;
        chyba = "";
        if (string.IsNullOrEmpty(connectionString)) return false;
        System.Data.OleDb.OleDbConnection cn = new System.Data.OleDb.OleDbConnection(connectionString);
        try
          {
            using (cn)
              {
                cn.Open();
                retVal = true;
              }
          }
        catch (Exception ex)
          {
            chyba = ex.Message;
          }
        finally
          {
            // Runs after the using block has disposed the connection, so it closes only a
            // connection still reported open.
            if (cn != null && cn.State == System.Data.ConnectionState.Open)
              cn.Close();
          }
        return retVal;
      }

    /// <summary>
    /// Constructing the configuration can throw. In that case the message is traced and null is
    /// returned, which callers treat as a failed test. This helper also clears
    /// _zobrazitNabidkuFenixII even though it builds the IDM configuration.
    /// </summary>
    private static SQLConfig ZiskatSqlConfigIdm()
      {
        object dbsql = new object();
        try
          {
            dbsql = new SQLConfig(SQLConfig.enUloziste.IDM);
          }
        catch (Exception ex)
          {
            // RemoveDiacritism strips combining accents from the exception text before it is
            // written to the trace.
            System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test pripojeni k db KZR: " + Common.RemoveDiacritism(ex.Message));
            _zobrazitNabidkuFenixII = false;
            return null;
          }
        return (SQLConfig)dbsql;
      }
    /// <summary>
    /// Same pattern as ZiskatSqlConfigIdm, but for the fenix2 storage. A failure here is why the
    /// fenix2 branch of the menu disappears.
    /// </summary>
    private static SQLConfig ZiskatSqlConfigFenixII()
      {
        object dbsql = new object();
        try
          {
            dbsql = new SQLConfig(SQLConfig.enUloziste.fenix2);
          }
        catch (Exception ex)
          {
            System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test pripojeni k db Fenix .NET: " + Common.RemoveDiacritism(ex.Message));
            _zobrazitNabidkuFenixII = false;
            return null;
          }
        return (SQLConfig)dbsql;
      }

    /// <summary>
    /// Returns true only when the IDM configuration can be created, a DataConnector reports a
    /// connection, and the idm_ors_adresa table exists. A missing configuration, no connection and
    /// any exception all give false, and false makes CreateNavigationMenu exit.
    /// </summary>
    private static Boolean TestStrukturyOrsVerze770()
      {
        SQLConfig dbsql = ZiskatSqlConfigIdm();
        if (dbsql == null) return false;

        DataConnector db = new DataConnector(dbsql);
        if (db.IsConnected)
          {
            try
              {
                // Writes the static field directly as well as returning it. The caller then
                // assigns the same value again.
                _spravnaStrukturaTabulekOrs770 = db.Database.TableExists("idm_ors_adresa");
                if (_spravnaStrukturaTabulekOrs770 == false)
                  {
                    (new TraceLog()).TraceAction("Test prejmenovanych tabulek pro ORS od verze 7.70", "v db zrejme nebyly prejmenovany tabulky ORS pro HA/IDM pro verzi 7.70");
                    System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test prejmenovanych tabulek pro ORS od verze 7.70: " + "v db zrejme nebyly prejmenovany tabulky ORS pro HA/IDM pro verzi 7.70");
                  }
              }
            catch (Exception ex)
              {
                // An exception while checking the table counts as a missing structure and is
                // logged both to TraceLog and to the diagnostics trace.
                _spravnaStrukturaTabulekOrs770 = false;
                (new TraceLog()).TraceException(ex, "Test připojení k db Fenix .NET");
                System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test pripojeni k db Fenix .NET: " + Common.RemoveDiacritism(ex.Message));
              }
            return _spravnaStrukturaTabulekOrs770;
          }
        else return false;
      }    

    /// <summary>
    /// Reads the ExterniIdm item from the fenix storage and returns true only for a stored value of
    /// exactly "1". A missing row, a null table, other text and unusable connection settings all
    /// give false.
    /// </summary>
    public static bool JeZapnutoExterniIdm()
      {
        string priznak = string.Empty;

        // Uses the shared DataConnector instance for the fenix storage rather than creating a new
        // connector.
        DataConnector f1db = DataConnector.GetInstance(SQLConfig.enUloziste.fenix);
        switch (f1db.Database.DatabaseType)
          {
            case Syvafen.Data.SupportedDatabases.MicrosoftSql:
              // For MicrosoftSql, both the database name and the data source must be non-empty.
              // Otherwise the user is told the flag cannot be read and false is returned.
              if (f1db.Database.Connection.Database == "" || f1db.Database.Connection.DataSource == "")
                {
                    System.Windows.MessageBox.Show("Nelze získat připojení k MS SQLS databázi Fenix I." + Environment.NewLine + Environment.NewLine +
                        "Nelze zjistit použití externího IDM.", "Test externího IDM", 
                        System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Asterisk);
                  return false;
                }
              break;
            case Syvafen.Data.SupportedDatabases.Oracle:
              // For Oracle, only the data source is checked, because the connection's Database
              // property is not tested in this case.
              if (f1db.Database.Connection.DataSource == "")
                {
                    System.Windows.MessageBox.Show("Nelze získat připojení k Oracle databázi Fenix I." + Environment.NewLine + Environment.NewLine +
                        "Nelze zjistit použití externího IDM.", "Test externího IDM",
                        System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Asterisk);
                  return false;
                }
              break;
            // Any other database type throws. The exception passes out through
            // CreateNavigationMenu, since neither method catches it.
            default: throw new NotImplementedException();
          };

        var cmd = f1db.GetNewCommand();
        cmd.CommandType = System.Data.CommandType.Text;
        cmd.CommandText = @"select hodnota_polozky from sau_uziv_nast where nazev_polozky = 'ExterniIdm'";

        try
        {
          // The finally block closes the database even when GetData throws, and such an exception
          // still propagates to the caller.
          System.Data.DataTable dt = f1db.GetData(cmd);
          if (dt == null) return false;
          // With several matching rows, the last row's value wins. A DBNull value becomes an empty
          // string through ToString and so reads as false.
          foreach (System.Data.DataRow row in dt.Rows)
            {
            priznak = row["hodnota_polozky"].ToString();
            }
        }
        finally
          {
            f1db.CloseDatabase();
          }

        // The comparison is exact and ordinal, so values such as " 1" or "true" count as off.
        if (priznak == "1")
          return true;

        return false;
      }

          /// <summary>
    /// Zjištění existence tabulek pro JAD
    /// </summary>
    /// <returns></returns>
    private static Boolean TestTabulekProJad()
      {
        // Both the JAD application table and the JAD permissions table must exist in the fenix2
        // storage. The second is checked only when the first exists, and the result is stored in
        // _zobrazitNabidkuFenixII as well as returned.
        SQLConfig dbsql = ZiskatSqlConfigFenixII();
        if (dbsql == null) return false;

        DataConnector db = new DataConnector(dbsql);
        if (db.IsConnected)
          {
            try
              {
                var f2db = DataConnector.GetInstance(SQLConfig.enUloziste.fenix2);

                _zobrazitNabidkuFenixII = db.Database.TableExists("jad_f2_aplikace");
                // Short-circuits, so a missing first table leaves the flag false without querying
                // the second.
                if (_zobrazitNabidkuFenixII == true)
                  {
                   _zobrazitNabidkuFenixII = db.Database.TableExists("jad_f2_opravneni");
                  }

                // A missing table is logged to both TraceLog and the diagnostics trace without an
                // exception, and the method still returns false.
                if (_zobrazitNabidkuFenixII == false)
                  {
                    (new TraceLog()).TraceAction("Test pripojeni k db Fenix .NET", "v db Fenix .NET chybi tabulky pro JAD");
                    System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test pripojeni k db Fenix .NET: " + "v db Fenix .NET chybi tabulky pro JAD");
                  }
              }
            catch (Exception ex)
              {
                // Any exception during the checks hides the fenix2 menu by clearing the flag, and
                // is then logged.
                _zobrazitNabidkuFenixII = false;
                (new TraceLog()).TraceException(ex, "Test připojení k db Fenix .NET");
                System.Diagnostics.Trace.TraceInformation(DateTime.Now.ToString() + ": Test pripojeni k db Fenix .NET: " + Common.RemoveDiacritism(ex.Message));
              }
            return _zobrazitNabidkuFenixII;
          }
        else return false;
      }

    /// <summary>
    /// Zjištění existence připojení na úložiště Fenixu I
    /// Ale až po přihlášení...
    /// </summary>
    /// <returns></returns>
    private static Boolean TestUlozisteFenixI()
      {
        // Without the NabidkaFenix1 right, no storage check is made and the result is false.
        if (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci((int) Syvafen.IDM.Client.enAplikacniFunkce.NabidkaFenix1) == true)
          {
            // Inspects only the connection settings of the shared fenix connector. No connection
            // is opened here.
            DataConnector f1db = DataConnector.GetInstance(SQLConfig.enUloziste.fenix);
            switch (f1db.Database.DatabaseType)
              {
                case Syvafen.Data.SupportedDatabases.MicrosoftSql:
                  // Same rule as in JeZapnutoExterniIdm: MicrosoftSql needs both database name and
                  // data source, Oracle needs only the data source. Here, though, failure returns
                  // false silently with no message box.
                  if (f1db.Database.Connection.Database == "" || f1db.Database.Connection.DataSource == "")
                      return false;
                  break;
                case Syvafen.Data.SupportedDatabases.Oracle:
                  if (f1db.Database.Connection.DataSource == "")
                      return false;
                  break;
                // Other database types throw NotImplementedException to the caller.
                default: throw new NotImplementedException();
              };
            // Reached only when the settings check passed for a supported database type.
            return true;
          }
        else return false;
      }
    /// <summary>
    /// Reads the temporary-password setting through UserPasswordRoutines from the fenix storage.
    /// The stored value is used only when the read succeeds, and otherwise true is returned.
    /// </summary>
    private static Boolean UseTempPwdSetting()
      {
          bool retVal = true;
          // When the fenix storage was not confirmed by TestUlozisteFenixI, the default true is
          // returned without touching the database.
          if (!_zobrazitNabidkuFenixI)
              return retVal;

          DataConnector f1db = DataConnector.GetInstance(SQLConfig.enUloziste.fenix);

          // Requires a connection object and at least one of database name or data source to be
          // non-empty. This test is looser than the one in TestUlozisteFenixI.
          if (f1db.Database.Connection != null)
              if (f1db.Database.Connection.Database != "" || f1db.Database.Connection.DataSource != "")
              {
                  try
                  {
                      Syvafen.Fenix.SpolecneKlient.UserPasswordRoutines userManage = new Syvafen.Fenix.SpolecneKlient.UserPasswordRoutines();
                      Syvafen.Fenix.SpolecneKlient.SpojeniDb.ConnectionInfo dbinfo = new Syvafen.Fenix.SpolecneKlient.SpojeniDb.ConnectionInfo();
                      dbinfo.Database = f1db.Database.Connection.Database;
                      dbinfo.ConnString = f1db.Database.Connection.ConnectionString;

                      bool planovana = false;
                      // planovana records whether this method opened the connection. Only a
                      // connection opened here is closed again, and one already open is left as
                      // the caller had it.
                      if (f1db.Database.Connection.State != System.Data.ConnectionState.Open)
                      {
                          planovana = true;
                          f1db.Database.Connection.Open();
                      }
                      // ReadSettings receives both the connection details and the live connection,
                      // and then exposes UseTempPwdSetting.
                      userManage.ReadSettings(dbinfo, f1db.Database.Connection);
                      // Assigned only after ReadSettings returns, so an exception thrown by
                      // ReadSettings leaves retVal at true.
                      retVal = userManage.UseTempPwdSetting;

                      if (planovana)
                          f1db.Database.Connection.Close();
                  }
                  catch (Exception)
                  {

                  }
              }
          return retVal;           
      }

    /// <summary>
    /// Odstrani z retezce diakritiku
    /// </summary>
    /// <param name="Text">Text</param>
    /// <returns>Text bez diakritiky</returns>
    public static string RemoveDiacritism(string Text)
      {
        // FormD splits each accented letter into a base letter followed by combining marks. For
        // example, ř becomes r plus a caron mark. A null Text throws NullReferenceException.
        string normalizeString = Text.Normalize(System.Text.NormalizationForm.FormD);
        System.Text.StringBuilder stringBuilder = new System.Text.StringBuilder();

        for (int c = 0; c < normalizeString.Length; c++)
          {
            // Only non-spacing marks are dropped. Letters without a decomposition, such as đ, pass
            // through unchanged.
            if (System.Globalization.CharUnicodeInfo.GetUnicodeCategory(normalizeString[c]) != System.Globalization.UnicodeCategory.NonSpacingMark)
                stringBuilder.Append(normalizeString[c]);
          }
        // Recomposes to FormC so any remaining sequences return to their composed form. For
        // example, Připojení comes out as Pripojeni.
        return stringBuilder.ToString().Normalize(System.Text.NormalizationForm.FormC);
      }

    /// <summary>
    /// Maps an icon enum value to a resource path inside the client assembly. These strings are
    /// handed to TreeViewItemProps.SetItemImageName, and the files mix .ico and .png formats.
    /// </summary>
    public static String DejCestuKIkone16(enIkona16 ikona)
      {
        switch (ikona)
          {
            case enIkona16.HeliosInfo: return @"/Syvafen.IDM.Client;component/Images/Icons/helios.png";
            case enIkona16.Slozka: return "/Syvafen.IDM.Client;component/Images/Icons/slozka.ico";
            case enIkona16.Zamestnanci: return "/Syvafen.IDM.Client;component/Images/Icons/zamestnanci.ico";
            case enIkona16.Zabezpeceni: return "/Syvafen.IDM.Client;component/Images/Icons/zabezpeceni.png";
            case enIkona16.AgendoveInformacniSystemy: return "/Syvafen.IDM.Client;component/Images/Icons/agendovyinfosys_16.png";
            case enIkona16.Agendy: return "/Syvafen.IDM.Client;component/Images/Icons/agendy_16.png";
            case enIkona16.Aplikace: return "/Syvafen.IDM.Client;component/Images/Icons/aplikace_16.png";
            case enIkona16.Arealy: return "/Syvafen.IDM.Client;component/Images/Icons/arealy_16.png";
            case enIkona16.Budovy: return "/Syvafen.IDM.Client;component/Images/Icons/budovy_16.png";
            case enIkona16.CastBudov: return "/Syvafen.IDM.Client;component/Images/Icons/castibudov_16.png";
            case enIkona16.Certifikaty: return "/Syvafen.IDM.Client;component/Images/Icons/certifikaty_16.png";
            case enIkona16.Funkce: return "/Syvafen.IDM.Client;component/Images/Icons/funkce_16.png";
            case enIkona16.FyzickaStruktura: return "/Syvafen.IDM.Client;component/Images/Icons/fyzickastruktura_16.png";
            case enIkona16.LogickaStruktura: return "/Syvafen.IDM.Client;component/Images/Icons/logickastruktura_16.png";
            case enIkona16.Mistnosti: return "/Syvafen.IDM.Client;component/Images/Icons/mistnosti_16.png";
            case enIkona16.OkruhyPusobnosti: return "/Syvafen.IDM.Client;component/Images/Icons/okruhpusobnosti_16.png";
            case enIkona16.Opravneni: return "/Syvafen.IDM.Client;component/Images/Icons/opravneni_16.png";
            case enIkona16.OrganizacniJednotky: return "/Syvafen.IDM.Client;component/Images/Icons/organizacnijednotka_16.png";
            case enIkona16.OrganyVerejneMoci: return "/Syvafen.IDM.Client;component/Images/Icons/organverejnemoci.ico";
            case enIkona16.PovereniPusobnosti: return "/Syvafen.IDM.Client;component/Images/Icons/poverenipusobnosti_16.png";
            case enIkona16.Stanoviste: return "/Syvafen.IDM.Client;component/Images/Icons/stanoviste_16.png";
            case enIkona16.Uvazek: return "/Syvafen.IDM.Client;component/Images/Icons/uvazek_16.png";
            case enIkona16.Servis: return "/Syvafen.IDM.Client;component/Images/Icons/servis.ico";
            case enIkona16.Databaze: return "/Syvafen.IDM.Client;component/Images/Icons/databaze.ico";
            case enIkona16.Scheduler: return "/Syvafen.IDM.Client;component/Images/Icons/scheduler.ico";
            case enIkona16.License: return "/Syvafen.IDM.Client;component/Images/Icons/license.ico";
            case enIkona16.Informace: return "/Syvafen.IDM.Client;component/Images/Icons/informace.ico";
            case enIkona16.JadOsoba: return "/Syvafen.IDM.Client;component/Images/Icons/osoba1_16.png";
            case enIkona16.JadSkupina: return "/Syvafen.IDM.Client;component/Images/Icons/skupina1_16.png";
            case enIkona16.Fenixy: return "/Syvafen.IDM.Client;component/Images/Icons/101_Fenix.ico";
            case enIkona16.AplikaceInterni: return "/Syvafen.IDM.Client;component/Images/Icons/aplikaceInt_16.png";
            case enIkona16.Aplikace2: return "/Syvafen.IDM.Client;component/Images/Icons/icon-application_view_tile.png";
            case enIkona16.Majitel: return "/Syvafen.IDM.Client;component/Images/Icons/osoba_01.png";
            case enIkona16.Skupina: return "/Syvafen.IDM.Client;component/Images/Icons/skupina_01_16x16.png";
            case enIkona16.ZalohaDB: return "/Syvafen.IDM.Client;component/Images/Icons/X_BACKUP.ico";
            case enIkona16.Data: return "/Syvafen.IDM.Client;component/Images/Icons/X_SOUDEK.ico";

            case enIkona16.Zamek: return "/Syvafen.IDM.Client;component/Images/Icons/X_ZAMEKVELKY.ico";
            case enIkona16.Sablony: return "/Syvafen.IDM.Client;component/Images/Icons/X_SESTAVY.ico";
            case enIkona16.Tabulky: return "/Syvafen.IDM.Client;component/Images/Icons/X_TABULKY.ico";
            case enIkona16.ISZR: return "/Syvafen.IDM.Client;component/Images/Icons/X_INFOFOLDER.ico";
            case enIkona16.Uloziste: return "/Syvafen.IDM.Client;component/Images/Icons/X_DATABASE.ico";
            case enIkona16.Uzivatel: return "/Syvafen.IDM.Client;component/Images/Icons/X_USER.ico";
            case enIkona16.Kopirovani: return "/Syvafen.IDM.Client;component/Images/Icons/X_OPAKOVANA.ico";
            case enIkona16.Uzivatel2: return "/Syvafen.IDM.Client;component/Images/Icons/X_USERS2.ico";
            case enIkona16.Prihlaseni: return "/Syvafen.IDM.Client;component/Images/Icons/X_NASTAV.ico";
            case enIkona16.Uloha: return "/Syvafen.IDM.Client;component/Images/Icons/X_FOLDERDEFAULT.ico";
            case enIkona16.SpravaUziv: return "/Syvafen.IDM.Client;component/Images/Icons/X_LOCK.ico";
            case enIkona16.PravaSkupOrg: return "/Syvafen.IDM.Client;component/Images/Icons/X_ATRIBUT.ico";
            case enIkona16.Sau: return "/Syvafen.IDM.Client;component/Images/Icons/f1_sau.ico";
            case enIkona16.WikiDokumentace: return "/Syvafen.IDM.Client;component/Images/Icons/MediaWiki.ico";
          }
        // Any enum value without a case returns an empty string rather than throwing, so such a
        // node gets an empty image name.
        return "";
      }
  }



}
