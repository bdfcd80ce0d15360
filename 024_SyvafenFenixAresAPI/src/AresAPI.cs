/*
 * Serves as the COM-facing entry point: each public lookup creates a fresh AresAPISync, forwards
 * the call and passes its result and out message straight back, so no state is kept between calls
 * except IsInitialized. The forwarded methods report failures as a non-empty msgErr together with
 * an empty string or null rather than by throwing. The constructor runs AresAPI_Initialize first,
 * which widens the process-wide TLS protocol set before any request is made. AresAPIAsync is a
 * separate HttpClient-based lookup that GetByIco_HttpClient runs to completion synchronously.
 */
using Syvafen.Fenix.AresAPI.Interfaces;
using Microsoft.VisualBasic;
using System;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Runtime.InteropServices;
using System.Threading.Tasks;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), ComClass("6CCA629D-4DCE-4D03-B2A5-FF29B2F16BE5", "1F2F871D-8DEC-48B1-B495-2096155A695F", "377FFF5B-D2C6-431E-A54D-1232EF2F43AD"), ComDefaultInterface(typeof(IAresAPI))]
    public class AresAPI : IAresAPI
    {
        /// <summary>
        /// Konstruktor
        /// </summary>
        public AresAPI()
        {
            AresAPI_Initialize();
        }

        /// <summary>
        /// Inicializovano ?
        /// </summary>
        public bool IsInitialized { get; set; }

        /// <summary>
        /// Adds TLS versions to the process-wide ServicePointManager setting, which affects every
        /// HttpWebRequest in the process, not only this class; a runtime that lets the OS choose
        /// the protocols keeps that choice.
        /// </summary>
        public void AresAPI_Initialize()
        {
            //nastaveni povolenych protokolu spojeni (kdyz runtime nechava volbu na OS, ponecha se)
            if (ServicePointManager.SecurityProtocol != SecurityProtocolType.SystemDefault)
            {
                if (!ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls)) ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls;
                if (!ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls11)) ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls11;
                if (!ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls12)) ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls12;
                if (!ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls13)) ServicePointManager.SecurityProtocol |= SecurityProtocolType.Tls13;
            }
            // Set whether or not the protocol set was changed, so it records only that
            // initialization ran.
            IsInitialized = true;
        }

        private string GetByIco_HttpClient(string ico)
        {
            AresAPIAsync AresAPIAsyncObj = new AresAPIAsync();
            Task<string> AresAPIAsyncTask = AresAPIAsyncObj.GetByIco(ico);
            // Wait blocks the calling thread until the request ends, and a failure surfaces as an
            // AggregateException around the original exception.
            AresAPIAsyncTask.Wait(); 
            return AresAPIAsyncTask.Result;
        }


        //----------------------------

        public string GetByIco_Json(string ico, out string msgErr)
        {
            AresAPISync AresAPIObj = new AresAPISync();
            return AresAPIObj.GetByIco_Json(ico, out msgErr);
        }


        public EkonomickySubjekt GetByIco_EkonomickySubjekt(string ico, out string msgErr)
        {
            AresAPISync AresAPIObj = new AresAPISync();
             return AresAPIObj.GetByIco_EkonomickySubjekt(ico, out msgErr);           
        }

        public string Post_Json(AresAPIFiltr filtr, out string msgErr)
        {
           //handlování chybové hlášky
            AresAPISync AresAPIObj = new AresAPISync();
            // PostVyhledat_Json sets msgErr to a string on every path, so it can be read below
            // without a null check.
            string response = AresAPIObj.PostVyhledat_Json(filtr, out msgErr);
            // An empty response with no error means the register answered with an empty body.
            if ((response == null || response.Length == 0) && msgErr.Length == 0)
            {
                // Reached on a success status with an empty body, and the caller gets the same 404
                // not-found message that the typed lookups use.
                msgErr = "Chyba při volání ARES API: Vzdálený server vrátil chybu: (404) Nenalezeno. Na požadavek nebyla nalezena žádná data.";
            }
            else if (response != null && response.Length > 0 && msgErr.Length == 0)
            {
                // A plain substring test for a total of zero: a body containing "pocetCelkem":0
                // gets the not-found message. The test depends on the compact form with no space
                // after the colon.
                string cntZaznamu0 = "\"pocetCelkem\":0";
                if (response.Contains(cntZaznamu0))
                {
                    msgErr = "Chyba při volání ARES API: Vzdálený server vrátil chybu: (404) Nenalezeno. Na požadavek nebyla nalezena žádná data.";
                }
            }
          
            // When the zero-total check fired, the body is still returned alongside msgErr, so
            // callers must check msgErr rather than the returned text.
            return response;
        }


        public AresAPIOdpovedi Post_AresAPIOdpovedi(AresAPIFiltr filtr, out string msgErr)
        {
           AresAPISync AresAPIObj = new AresAPISync();
           return AresAPIObj.PostVyhledat_AresAPIOdpovedi(filtr, out msgErr);
        }

        public AresAPIOdpovediRZP GetByIcoRZP_AresAPIOdpovediRZP(string ico, out string msgErr)
        {
            AresAPISync AresAPIObj = new AresAPISync();
            return AresAPIObj.GetByIcoRZP_AresAPIOdpovediRZP(ico, out msgErr);
        }
    }


    /// <summary>
    /// Looks up a subject by ico using HttpClient asynchronously, against the
    /// ekonomicke-subjekty-res path rather than the ekonomicke-subjekty path that AresAPISync uses.
    /// </summary>
    class AresAPIAsync
    {
        public async Task<string> GetByIco(string ico)
        {
        
            // The trailing slash keeps the base path when the ico is resolved as a relative URI;
            // without it the last segment would be replaced. For example, base
            // .../ekonomicke-subjekty-res/ with ico 12345678 gives
            // .../ekonomicke-subjekty-res/12345678. AresApiUrl itself must end with a slash for
            // the concatenation to form a path.
            using (var httpClient = new HttpClient { BaseAddress = new Uri(Properties.Settings.Default.AresApiUrl + "ekonomicke-subjekty-res/") })
            {
                try
                {
                    httpClient.DefaultRequestHeaders.Accept.Clear();
                    httpClient.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                    HttpResponseMessage response = await httpClient.GetAsync(ico);
                    // A non-success status throws HttpRequestException here, which the catch below
                    // rethrows to the awaiting caller.
                    response.EnsureSuccessStatusCode();
                    return await response.Content.ReadAsStringAsync();
                }
                catch (Exception ex)
                {    
                    throw ex;
                }
            }
        }
           
    }
}
