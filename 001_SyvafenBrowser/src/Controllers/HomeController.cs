/*
 * Runs the MVC actions that let a logged-in user search four registries (ROB, ROS, RUIAN and
 * AISEO) and show a result list and a detail. Each registry has a GET action that fills the form's
 * drop-down lists, and a POST action that stores the filter in session, queries through ZRData and
 * sets the ViewBag flags the view reads (ShowList, ShowDetail, RecCnt, Stav, PopisStavu). Most
 * registries also have a detail action that re-renders the main view from the stored filter. State
 * is shared through session: "wsConnector" holds the login, and a missing connector sends most
 * actions to Account/LogOn. The detail actions expect a prior POST to have stored the registry's
 * filter. Errors are gathered from ModelState into ViewData["errList"].
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Mvc;
using System.Text;
using System.ServiceModel;
using Syvafen.Browser.IdmService;
using Syvafen.Browser.Code;
using Syvafen.Browser.Models;
using Syvafen.KZR.Connector;
using Syvafen.KZR.Connector.Business;

namespace Syvafen.Browser.Controllers
{
    public class HomeController : Controller
    {
        public ActionResult ParametryDotazu()
        {
            return View();
        }

        public ActionResult RosParams()
        {
            return View();
        }

        /// <summary>
        /// Returns plain text instead of a view, so the caller has to parse it. Each item is
        /// encoded as value#text followed by a semicolon, so two items ("A","x") and ("B","y")
        /// become "A#x;B#y;". The int registr is cast straight to enRegistr. The first argument is
        /// empty here, whereas FillDropDownItem passes "0" or the posted activity.
        /// </summary>
        [HttpPost]
        public String GetCinnostList(String idAgenda, int registr)
        {
            StringBuilder res = new StringBuilder();
            List<SelectListItem> cinnosti =  InputItems.GetCinnostList(String.Empty, idAgenda, (enRegistr)registr,((WSConnector)Session["wsConnector"]).LoginToken);
            foreach (SelectListItem item in cinnosti)
            {
                res.Append(item.Value+"#"+item.Text+";");
            }
            return res.ToString();
        }

        /// <summary>
        /// Shows the empty ROB search form with its drop-down lists filled. Both flags are false,
        /// so neither list nor detail is shown. If loading the lists throws, the message is added
        /// to ModelState and the form is still rendered.
        /// </summary>
        public ActionResult RobMain(FiltrRob model)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            ViewBag.ShowDetail = false;
            ViewBag.ShowList = false;
            try
            {
                FillDropDownItem(model, true,enRegistr.ROB);
            }
            catch (Exception e)
            {
                ModelState.AddModelError("processError", "Chyba při inicializaci číselníků: " + e.Message);
                // CheckModelState collects this message together with any binding errors already
                // in ModelState.
                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }           
            return View(model);
        }

        [HttpPost]
        public ActionResult RobMain(FiltrRob model, string returnUrl)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            // The filter is stored before validation so that RobDetail can later rebuild the same
            // form and reuse the query parameters.
            Session["FiltrRob"] = model;

            ViewBag.RecCnt = 0;
            ViewBag.ShowList = true;
            ViewBag.ShowDetail = false;

            // Runs on every path, valid or not, because the view is rendered with this model in
            // every branch below.
            FillDropDownItem(model, false,enRegistr.ROB);

            if (ModelState.IsValid) {
                try {
                    ZRData zrData = new ZRData(Session["wsConnector"]);
                    RobNETOsobaSeznam res = zrData.GetRobList(model);

                    if (res.Status.Stav == enStav.OK)
                    {
                        // When the service answers OK, "Není oprávnění" in the first person's
                        // AifoStav means the agenda or activity has no access to the registry. The
                        // whole result is then shown as a status message instead of a list.
                        if (res.SeznamOsob[0].AifoStav.CompareTo("Není oprávnění") == 0)
                        {
                            ViewBag.Stav = res.SeznamOsob[0].AifoStav;
                            ViewBag.PopisStavu = "Agenda / činnost nemá přístup do registru obyvatel";
                        }
                        else
                        {
                            // The list is kept in session under "RobList", next to the filter.
                            Session["RobList"] = res.SeznamOsob;
                            ViewBag.RecCnt = res.SeznamOsob.Count;

                            // Exactly one record with AifoStav "OK" opens its detail at once, with
                            // the place codes converted to names. With three records only the list
                            // is shown and RecCnt is 3.
                            if (res.SeznamOsob.Count == 1 && res.SeznamOsob[0].AifoStav.CompareTo("OK") == 0)
                            {
                                ViewBag.ShowDetail = true;
                                FindPlaceOfBirth(res.SeznamOsob[0], zrData);
                                ViewData["RobDetail"] = res.SeznamOsob[0];
                            }
                        }
                    }
                    else
                    {
                        // A non-OK service status is passed to the view as Stav and PopisStavu,
                        // and RecCnt stays 0.
                        ViewBag.Stav = res.Status.Stav;
                        ViewBag.PopisStavu = res.Status.PopisStavu;
                    }
                }
                catch (Exception e)
                {
                    ModelState.AddModelError("processError", "Chyba při zpracování dotazu: " + e.Message);
                    
                    List<String> errList = CheckModelState(ModelState);
                    ViewData["errList"] = errList;
                }    
            }
            else
            {
                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }
            return View(model);

        }

        /// <summary>
        /// Shows the detail for the aifo picked from the list while keeping the list visible. The
        /// view is rendered as "RobMain", with the session filter as its model, so the form keeps
        /// the earlier search values.
        /// </summary>
        public ActionResult RobDetail(string aifo)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            ViewBag.ShowDetail = true;
            ViewBag.ShowList = true;
            try
            {
                FillDropDownItem((FiltrRob)Session["FiltrRob"], false, enRegistr.ROB);
                ZRData zrData = new ZRData(Session["wsConnector"]);

                RobNetOsoba res = zrData.GetRobDetail(aifo, (FiltrRob)Session["FiltrRob"]);
                // The place lookup runs before the status check, so it also runs on a non-OK
                // result.
                FindPlaceOfBirth(res, zrData);

                if (res.Status.Stav == enStav.OK)
                {
                    ViewData["RobDetail"] = res;
                }
                else
                {
                    ViewBag.Stav = res.Status.Stav;
                    ViewBag.PopisStavu = res.Status.PopisStavu;
                    // A failed detail hides the detail panel and resets RecCnt, and the status is
                    // shown instead.
                    ViewBag.ShowDetail = false;
                    ViewBag.RecCnt = 0;
                }
            }
            catch (Exception e)
            {
                ModelState.AddModelError("processError", "Chyba při zpracování dotazu: " + e.Message);

                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }           
            return View("RobMain", Session["FiltrRob"]);
        }

        /// <summary>
        /// Returns the "Robdetail" partial for a person looked up by aifo, using the ROS filter
        /// from session rather than the ROB one. ViewBag.Statutar is set for the partial. If the
        /// call throws, ViewData["RobDetail"] is never set, so the partial receives a null model.
        /// </summary>
        [HttpPost]
        public ActionResult RobDetailStatutar(string aifo)
        {
            try
            {
                ZRData zrData = new ZRData(Session["wsConnector"]);

                RobNetOsoba res = zrData.GetRobDetailStatutar(aifo, (FiltrRos)Session["FiltrRos"]);
                ViewData["RobDetail"] = res;
            }
            catch (Exception e)
            {
                ModelState.AddModelError("processError", "Chyba při zpracování dotazu: " + e.Message);
                List<String> errList = CheckModelState(ModelState);
            }

            ViewBag.Statutar = true;
            return PartialView("Robdetail", ViewData["RobDetail"]);

        }


        /// <summary>
        /// Replaces numeric codes in the birth and death place and district fields with names from
        /// the InputItems lookups. A field holding "554782" becomes GetObec(554782), while "Praha"
        /// fails TryParse and is kept. Every exception is swallowed, so a failing lookup never
        /// fails the request. However, the fields after the failing one are left unconverted.
        /// </summary>
        private void FindPlaceOfBirth(RobNetOsoba obyvatel, ZRData zrData)
        {
            try
            {
                int kodResult;
                if (int.TryParse(obyvatel.NarozeniMistoText, out kodResult))    //nemusí to být kód obce, může to být text (možno dohledat v číselníků)
                {
                    obyvatel.NarozeniMistoText = InputItems.GetObec(kodResult);
                }
                if (int.TryParse(obyvatel.NarozeniOkresText, out kodResult))    //nemusí to být kód okresu, může to být text (možno dohledat v číselníků)
                {
                    obyvatel.NarozeniOkresText = InputItems.GetOkres(kodResult);
                }

                if (int.TryParse(obyvatel.UmrtiMistoText, out kodResult))    //nemusí to být kód obce, může to být text (možno dohledat v číselníků)
                {
                    obyvatel.UmrtiMistoText = InputItems.GetObec(kodResult);
                }
                if (int.TryParse(obyvatel.UmrtiOkresText, out kodResult))    //nemusí to být kód okresu, může to být text (možno dohledat v číselníků)
                {
                    obyvatel.UmrtiOkresText = InputItems.GetOkres(kodResult);
                }
            }
            catch {
            }
        }

        /// <summary>
        /// Does the same as the ROB GET action, but fills the lists for the ROS registry.
        /// </summary>
        public ActionResult RosMain(FiltrRos model)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            ViewBag.ShowDetail = false;
            ViewBag.ShowList = false;
            try
            {
                FillDropDownItem(model, true,enRegistr.ROS);
            }
            catch (Exception e)
            {
                ModelState.AddModelError("processError", "Chyba při inicializaci číselníků: " + e.Message);
                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }  
            return View(model);
        }

        [HttpPost]
        public ActionResult RosMain(FiltrRos model, string returnUrl)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            // Stored so that RosDetail and RobDetailStatutar can read the last ROS filter.
            Session["FiltrRos"] = model;

            ViewBag.RecCnt = 0;
            ViewBag.ShowList = true;
            ViewBag.ShowDetail = false;


            FillDropDownItem(model, false,enRegistr.ROS);

            if (ModelState.IsValid) {
                try {
                    ZRData zrData = new ZRData(Session["wsConnector"]);
                    RosNetOsobaSeznam res = zrData.GetRosList(model);

                    if (res.Status.Stav == enStav.OK)
                    {
                        // Same permission check as for ROB, but on IcoStav and with a message that
                        // names the register of persons.
                        if (res.SeznamOsob[0].IcoStav.CompareTo("Není oprávnění") == 0)
                        {
                            ViewBag.Stav = res.SeznamOsob[0].IcoStav;
                            ViewBag.PopisStavu = "Agenda / činnost nemá přístup do registru osob";
                        }
                        else
                        {
                            Session["RosList"] = res.SeznamOsob;
                            ViewBag.RecCnt = res.SeznamOsob.Count;

                            // Only a single record with IcoStav "OK" is shown as a detail, and no
                            // place lookup is done here.
                            if (res.SeznamOsob.Count == 1 && res.SeznamOsob[0].IcoStav.CompareTo("OK")==0)
                            {
                                ViewBag.ShowDetail = true;
                                ViewData["RosDetail"] = res.SeznamOsob[0];
                            }
                        }
                    }
                    else
                    {
                        ViewBag.Stav = res.Status.Stav;
                        ViewBag.PopisStavu = res.Status.PopisStavu;
                    }
                }
                catch (Exception e)
                {
                    ModelState.AddModelError("processError", "Chyba při zpracování dotazu: " + e.Message);
                    List<String> errList = CheckModelState(ModelState);
                    ViewData["errList"] = errList;
                }     
            }
            else
            {
                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }
            return View(model);
        }

        /// <summary>
        /// Shows the ROS detail for the selected ico and renders "RosMain" with the stored filter.
        /// </summary>
        public ActionResult RosDetail(int ico)
        {             
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            ViewBag.ShowDetail = true;
            ViewBag.ShowList = true;
            try
            {
                // The session filter is cast to the base ParamDotazu because FillDropDownItem only
                // needs the shared parameters.
                FillDropDownItem((ParamDotazu)Session["FiltrRos"], false, enRegistr.ROS);
                ZRData zrData = new ZRData(Session["wsConnector"]);

                RosNetOsoba res = zrData.GetRosDetail(ico, (FiltrRos)Session["FiltrRos"]);
                if (res.Status.Stav == enStav.OK)
                {
                    ViewData["RosDetail"] = res;
                    
                }
                else
                {
                    ViewBag.Stav = res.Status.Stav;
                    ViewBag.PopisStavu = res.Status.PopisStavu;
                    ViewBag.ShowDetail = false;
                    ViewBag.RecCnt = 0;
                }
            }
            catch (Exception e)
            {
                // Here the text is the key and e.Message is the error. CheckModelState reads only
                // ErrorMessage, so errList receives just e.Message.
                ModelState.AddModelError("Chyba při zpracování dotazu", e.Message);
                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }
            return View("RosMain", Session["FiltrRos"]);
        }

        /// <summary>
        /// Shows the RUIAN address search form with its lists filled, using the same pattern as
        /// RobMain.
        /// </summary>
        public ActionResult RuianMain(FiltrAdresa model)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            ViewBag.ShowDetail = false;
            ViewBag.ShowList = false;
            try
            {
                FillDropDownItem(model, true,enRegistr.RUIAN);
            }
            catch (Exception e)
            {
                ModelState.AddModelError("processError", "Chyba při inicializaci číselníků: " + e.Message);

                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }           
            
            return View(model);
        }

        [HttpPost]
        public ActionResult RuianMain(FiltrAdresa model, string returnUrl)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            // Stored for RuianDetail, which re-renders the form from it.
            Session["FiltrAdresa"] = model;

            ViewBag.RecCnt = 0;
            ViewBag.ShowList = true;
            ViewBag.ShowDetail = false;

            FillDropDownItem(model, false,enRegistr.RUIAN);

            if (ModelState.IsValid) {
                try {
                    ZRData zrData = new ZRData(Session["wsConnector"]);
                    RuianNetAdresaSeznam res = zrData.GetRuianList(model);

                    // Unlike ROB and ROS, the first record is not checked for permission here.
                    if (res.Status.Stav == enStav.OK)
                    {
                        Session["RuianList"] = res.SeznamAdres;
                        ViewBag.RecCnt = res.SeznamAdres.Count;

                        // The single address must also carry its own OK status before the detail
                        // is shown.
                        if (res.SeznamAdres.Count == 1 && res.SeznamAdres[0].Status.Stav == enStav.OK)
                        {
                            ViewBag.ShowDetail = true;
                            ViewData["RuianDetail"] = res.SeznamAdres[0];
                        }
                    }
                    else
                    {
                        ViewBag.Stav = res.Status.Stav;
                        ViewBag.PopisStavu = res.Status.PopisStavu;
                    }
                }
                catch (Exception e)
                {
                    ModelState.AddModelError("processError", "Chyba při zpracování dotazu: " + e.Message);
                    List<String> errList = CheckModelState(ModelState);
                    ViewData["errList"] = errList;
                }    
            }
            else
            {
                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }
            return View(model);
        }

        /// <summary>
        /// Shows the address detail for kodRuian and renders "RuianMain" with the stored address
        /// filter.
        /// </summary>
        public ActionResult RuianDetail(int kodRuian)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            ViewBag.ShowDetail = true;
            ViewBag.ShowList = true;
            try
            {
                FillDropDownItem((ParamDotazu)Session["FiltrAdresa"], false, enRegistr.RUIAN);
                ZRData zrData = new ZRData(Session["wsConnector"]);

                RuianNetAdresa res = zrData.GetRuianDetail(kodRuian, (FiltrAdresa)Session["FiltrAdresa"]);
                if (res.Status.Stav == enStav.OK)
                {
                    ViewData["RuianDetail"] = res;
                }
                else
                {
                    ViewBag.Stav = res.Status.Stav;
                    ViewBag.PopisStavu = res.Status.PopisStavu;
                    ViewBag.ShowDetail = false;
                    ViewBag.RecCnt = 0;
                }
            }
            catch (Exception e)
            {
                // Same key and message arrangement as in RosDetail, so errList again holds only
                // e.Message.
                ModelState.AddModelError("Chyba při zpracování dotazu", e.Message);
                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }
            return View("RuianMain", Session["FiltrAdresa"]);
        }

        /// <summary>
        /// Shows the AISEO search form. FillDropDownItem gives this registry the "11" record-count
        /// list instead of "10".
        /// </summary>
        public ActionResult AiseoMain(FiltrAiseo model)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            ViewBag.ShowDetail = false;
            ViewBag.ShowList = false;
            try
            {
                FillDropDownItem(model, true, enRegistr.AISEO);
            }
            catch (Exception e)
            {
                ModelState.AddModelError("processError", "Chyba při inicializaci číselníků: " + e.Message);

                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }

            return View(model);
        }

        [HttpPost]
        public ActionResult AiseoMain(FiltrAiseo model, string returnUrl)
        {
            if (Session["wsConnector"] == null)
                return RedirectToAction("LogOn", "Account");

            Session["FiltrAiseo"] = model;

            ViewBag.RecCnt = 0;
            ViewBag.ShowList = true;
            ViewBag.ShowDetail = false;

            FillDropDownItem(model, false, enRegistr.AISEO);

            if (ModelState.IsValid)
            {
                try
                {
                    ZRData zrData = new ZRData(Session["wsConnector"]);
                    // The query is sent before the licence flag is checked. Without JeAiseo the
                    // result is discarded and the licence warning is shown instead.
                    AiseoNetOsobaSeznam res = zrData.GetAiseoList(model);
                    if (zrData.Connector.LoginToken.JeAiseo)
                    {
                        if (res.Status.Stav == enStav.OK)
                        {
                            // Whatever the type of AifoStav, it is compared through ToString, so
                            // only the exact text "OK" counts as success. A non-OK first record
                            // stops the list from being shown.
                            if (res.SeznamOsob[0].AifoStav.ToString() != "OK")
                            {
                                ViewBag.Stav = res.SeznamOsob[0].AifoStav.ToString();
                                ViewBag.PopisStavu = "AifoStav neodpovídá OK. (S největší pravděpodobností se nevrátilo AIFO)";
                            }
                            else
                            {
                                Session["AiseoList"] = res.SeznamOsob;
                                ViewBag.RecCnt = res.SeznamOsob.Count;

                                // For a single OK record, a second call fetches the detail by its
                                // Aifo with the stored filter, and the place codes of that detail
                                // are converted.
                                if (res.SeznamOsob.Count == 1 && res.SeznamOsob[0].AifoStav.ToString() == "OK")
                                {
                                    String aifo = res.SeznamOsob[0].Aifo.ToString();
                                    AiseoNetOsoba detail = zrData.GetAiseoDetail(aifo, (FiltrAiseo)Session["FiltrAiseo"]);
                                    ViewBag.ShowDetail = true;
                                    FindPlaceOfBirth(detail, zrData);
                                    ViewData["AiseoDetail"] = detail;
                                }
                            }
                        }
                        else
                        {
                            ViewBag.Stav = res.Status.Stav;
                            ViewBag.PopisStavu = res.Status.PopisStavu;
                        }
                    }
                    else
                    {
                        ViewBag.Stav = "!!! POZOR !!!";
                        ViewBag.PopisStavu = "Pro použití této funkcionality, musíte mít zakoupenou licenci pro služby AISEO.";
                    }
                }
                catch (Exception e)
                {
                    ModelState.AddModelError("processError", "Chyba při zpracování dotazu: " + e.Message);
                    List<String> errList = CheckModelState(ModelState);
                    ViewData["errList"] = errList;
                }
            }
            else
            {
                List<String> errList = CheckModelState(ModelState);
                ViewData["errList"] = errList;
            }
            return View(model);

        }

        /// <summary>
        /// Does the same conversion for an AISEO person: birth municipality, death municipality and
        /// death district, in that order. An exception stops the remaining conversions and is
        /// swallowed.
        /// </summary>
        private void FindPlaceOfBirth(AiseoNetOsoba obyvatel, ZRData zrData)
        {
            try
            {
                int kodResult;
                if (int.TryParse(obyvatel.MistoNarozeni.ObecTxt, out kodResult))    //nemusí to být kód obce, může to být text (možno dohledat v číselníků)
                {
                    obyvatel.MistoNarozeni.ObecTxt = InputItems.GetObec(kodResult);
                }

                if (int.TryParse(obyvatel.MistoUmrti.ObecTxt, out kodResult))    //nemusí to být kód obce, může to být text (možno dohledat v číselníků)
                {
                    obyvatel.MistoUmrti.ObecTxt = InputItems.GetObec(kodResult);
                }
                if (int.TryParse(obyvatel.MistoUmrti.OkresTxt, out kodResult))    //nemusí to být kód okresu, může to být text (možno dohledat v číselníků)
                {
                    obyvatel.MistoUmrti.OkresTxt = InputItems.GetOkres(kodResult);
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Flattens every error message of every ModelState entry into one list, following the
        /// dictionary's value order. The keys are dropped. A state with no errors gives an empty
        /// list.
        /// </summary>
        private List<String> CheckModelState(ModelStateDictionary model)
        {
            List<String> validationErrors = new List<string>();
            foreach (ModelState modelState in model.Values) 
                foreach (ModelError error in modelState.Errors)
			{
                    validationErrors.Add(error.ErrorMessage);
			} 
            return validationErrors;
        }

        /// <summary>
        /// Sets pom_registr to the registry as a short and fills the drop-down lists. With
        /// firstInit the defaults are used: "0" selections and record-count list "11" for AISEO,
        /// otherwise "10". Without firstInit the lists are rebuilt around the posted selections.
        /// The agenda and activity lists need a WSConnector in session for its LoginToken, so a
        /// missing connector makes this method throw.
        /// </summary>
        private void FillDropDownItem(ParamDotazu model, bool firstInit, enRegistr registr)
        {
            model.pom_registr = (short)registr;

            if (firstInit)
            {
                model.ReasonList = InputItems.GetReasonList("0");
                if (registr == enRegistr.AISEO)
                {
                    model.RecordsList = InputItems.GetRecordCountList("11");
                }
                else
                {
                    model.RecordsList = InputItems.GetRecordCountList("10");
                }
                model.AgendaList = InputItems.GetAgendaList("0", registr, ((WSConnector)Session["wsConnector"]).LoginToken);
                // The activity list depends on the agenda, so both get "0" here, meaning no agenda
                // is chosen yet.
                model.CinnostList = InputItems.GetCinnostList("0", "0", registr, ((WSConnector)Session["wsConnector"]).LoginToken);
                if (registr == enRegistr.ROB)
                {
                    // The document list exists only for ROB, so the other filters keep whatever
                    // DokladList they already had.
                    model.DokladList = InputItems.GetDokladList("0");
                }
            }
            else
            {
                //nasledujici listy prijde v modelu a je potreba je nastavit pro pripad zobrazeni formu znovu s chybami.
                model.ReasonList = InputItems.GetReasonList(model.par_Reason);
                model.RecordsList = InputItems.GetRecordCountList(model.par_RecordNumber);
                model.AgendaList = InputItems.GetAgendaList(model.par_Agenda, registr, ((WSConnector)Session["wsConnector"]).LoginToken);
                // Uses both the posted activity and the posted agenda, so the activity list
                // matches the chosen agenda when the form is shown again.
                model.CinnostList = InputItems.GetCinnostList(model.par_Cinnost, model.par_Agenda, registr, ((WSConnector)Session["wsConnector"]).LoginToken);
                if (registr == enRegistr.ROB)
                {
                    // A null document type is replaced by an empty string before the lookup.
                    model.DokladList = InputItems.GetDokladList(model.flt_DruhDokladu==null ?String.Empty: model.flt_DruhDokladu);
                }
            }
            
        }

    }
}
