/*
 * Performs the register calls synchronously and turns the JSON answers into typed objects. The two
 * GET lookups use HttpWebRequest, while the POST search uses HttpClient blocked on .Result, and
 * all of them build their URLs by appending a path to the AresApiUrl setting. Typed results come
 * from wrapping the JSON in a one-property object named after the target class, converting that to
 * XML with Json.NET's DeserializeXmlNode and reading it with XmlSerializer. Each public method
 * catches all exceptions and reports them through msgErr, adding the inner exception's message
 * when there is one, and returns an empty string or null.
 */
using Syvafen.Fenix.AresAPI.Interfaces;
using Newtonsoft.Json;
using System;
using System.IO;
using System.Net;
using System.Net.Http;
using System.Net.Security;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;
using System.Xml.Serialization;

namespace Syvafen.Fenix.AresAPI
{
    class AresAPISync
    {

        public string GetByIco_Json(string ico, out string msgErr)
        {
            try
            {
                // AresApiUrl must end with a slash, because the path is appended directly.
                string adresaURL = $"{Properties.Settings.Default.AresApiUrl}ekonomicke-subjekty/{ico}";

                HttpWebRequest request = (HttpWebRequest)WebRequest.Create(adresaURL);
                // GetResponse throws a WebException for a non-success status such as 404, so that
                // case ends in the catch block with the exception's message.
                HttpWebResponse response = (HttpWebResponse)request.GetResponse();
                StreamReader reader = new StreamReader(response.GetResponseStream());
                string responseJson = reader.ReadToEnd();
                reader.Close();
                // Cleared only after the body was read; the catch block assigns it on the other
                // path, as an out parameter must be assigned before return.
                msgErr = string.Empty;
                return responseJson;  
            }
            catch (Exception ex)
            {
                // An outer message "A" with an inner message "B" gives the prefix followed by "A
                // B".
                msgErr = "Chyba při volání ARES API: " + ex.Message;
                if (ex.InnerException != null)
                {
                    msgErr += " " + ex.InnerException.Message;
                }
                return string.Empty;                
            }

        }

        public EkonomickySubjekt GetByIco_EkonomickySubjekt(string ico, out string msgErr)
        {

            try
            {
                // msgErr already holds any transport error at this point, and the branch below
                // overwrites it only when the body is empty.
                string jsonEkoSubjektString = GetByIco_Json(ico, out msgErr);
                if (jsonEkoSubjektString != null && jsonEkoSubjektString.Length > 0)
                {
                    // DeserializeXmlNode needs a single root property, and naming it after the
                    // class makes the root element the one XmlSerializer expects. For example,
                    // {"ico":"1"} becomes <EkonomickySubjekt><ico>1</ico></EkonomickySubjekt>.
                    jsonEkoSubjektString = "{\"EkonomickySubjekt\":" + jsonEkoSubjektString + "}";

                    XmlDocument xmlDoc = Newtonsoft.Json.JsonConvert.DeserializeXmlNode(jsonEkoSubjektString);
                    string xmlEkonomickySubjektString = xmlDoc.InnerXml;
                    // Elements with no matching property are ignored, and properties with no
                    // matching element keep the constructor defaults.
                    return TryParseXmlToEkonomickySubjekt(xmlEkonomickySubjektString);
                }
                else
                {
                    // Reached whenever GetByIco_Json returned an empty string, its failure path
                    // included, so any message it set is replaced by this not-found text.
                    msgErr = "Chyba při volání ARES API: Vzdálený server vrátil chybu: (404) Nenalezeno. Na požadavek nebyla nalezena žádná data.";
                    return null;
                }

            }
            catch (Exception ex)
            {
                msgErr = "Chyba při volání ARES API: " + ex.Message;
                if (ex.InnerException != null)
                {
                    msgErr += " " + ex.InnerException.Message;
                }
                return null;
            }
        }


        public AresAPIOdpovediRZP GetByIcoRZP_AresAPIOdpovediRZP(string ico, out string msgErr)
        {

            try
            {
                // Uses the ekonomicke-subjekty-rzp path; the answer is read and converted as in
                // the subject lookup, but with AresAPIOdpovediRZP as the root.
                string adresaURL = $"{Properties.Settings.Default.AresApiUrl}ekonomicke-subjekty-rzp/{ico}";                

                HttpWebRequest request = (HttpWebRequest)WebRequest.Create(adresaURL);
               
                HttpWebResponse response = (HttpWebResponse)request.GetResponse();
                StreamReader reader = new StreamReader(response.GetResponseStream());
                string responseJson = reader.ReadToEnd();
                reader.Close();
                msgErr = string.Empty;

                if (responseJson != null && responseJson.Length > 0)
                {
                    responseJson = "{\"AresAPIOdpovediRZP\":" + responseJson + "}";

                    XmlDocument xmlDoc = Newtonsoft.Json.JsonConvert.DeserializeXmlNode(responseJson);
                    string xmlRZPString = xmlDoc.InnerXml;
                    AresAPIOdpovediRZP odpoved = TryParseXmlToAresAPIOdpovediRZP(xmlRZPString);
                    // A body that parses but carries no zaznamy elements leaves the array null;
                    // the object is still returned, with the not-found message set.
                    if (odpoved == null || odpoved.zaznamy == null) //prazdna odpoved
                    {
                        msgErr = "Chyba při volání ARES API: Vzdálený server vrátil chybu: (404) Nenalezeno. Na požadavek nebyla nalezena žádná data.";
                    }
                    return odpoved;
                }

                // Reached only when the body was empty.
                return null;
            }
            catch (Exception ex)
            {
                // The "(registr RZP)" part tells this lookup's errors apart from the messages of
                // the other calls.
                msgErr = "Chyba při volání ARES API (registr RZP): " + ex.Message;
                if (ex.InnerException != null)
                {
                    msgErr += " " + ex.InnerException.Message;
                }
                return null;
            }
        }
        //POST filtru do API 
        public string PostVyhledat_Json(AresAPIFiltr filtr, out string msgErr)
        {
            // Stays empty unless a success status delivers a body, so a non-success status returns
            // an empty string together with the status message.
            string response = string.Empty;

            msgErr = string.Empty;
            try
            {                
                string adresaURL = Properties.Settings.Default.AresApiUrl + "ekonomicke-subjekty/vyhledat";
                using (var client = new HttpClient())
                {
                    // Json.NET writes the filter's public properties: obchodniJmeno "Abc" gives
                    // {"obchodniJmeno":"Abc"}, and an unset name is written as null.
                    string json = JsonConvert.SerializeObject(filtr);
                    var stringContent = new StringContent(json, Encoding.UTF8, "application/json");
                    // .Result blocks until the reply arrives; a transport failure surfaces as an
                    // AggregateException whose inner exception carries the detail that the catch
                    // appends.
                    var responseMessage = client.PostAsync(adresaURL, stringContent).Result;

                    if (responseMessage.IsSuccessStatusCode)
                    {
                        response = responseMessage.Content.ReadAsStringAsync().Result;
                    }
                    else
                    {
                        // Status 400 with reason phrase "Bad Request" gives the prefix followed by
                        // "(400) Bad Request.".
                        msgErr = "Chyba při volání ARES API: Vzdálený server vrátil chybu: (" + (int)responseMessage.StatusCode + ") " + responseMessage.ReasonPhrase + ".";
                    }
                }
                
            }
            catch (Exception ex)
            {
                msgErr = "Chyba při volání ARES API: " + ex.Message;
                if (ex.InnerException != null)
                {
                    msgErr += " " + ex.InnerException.Message;
                }
                return string.Empty;
            }

            return response;
        }

        public AresAPIOdpovedi PostVyhledat_AresAPIOdpovedi(AresAPIFiltr filtr, out string msgErr)
        {
            try
            {
                // Any status or transport message from the POST is kept unless the parsed answer
                // turns out empty.
                string jsonString = PostVyhledat_Json(filtr, out msgErr);
                if (jsonString != null && jsonString.Length > 0)
                {
                    // Wraps the body so that the root element is AresAPIOdpovedi, as in the
                    // subject lookup.
                    jsonString = "{\"AresAPIOdpovedi\":" + jsonString + "}";
                    XmlDocument xmlDoc = Newtonsoft.Json.JsonConvert.DeserializeXmlNode(jsonString);
                    string xmlString = xmlDoc.InnerXml;
                    AresAPIOdpovedi odpoved = TryParseXmlToAresAPIOdpovedi(xmlString);
                    // pocetCelkem is 0 both when the answer says 0 and when the key is missing,
                    // since the int keeps its default. Either case sets the not-found message but
                    // still returns the object.
                    if (odpoved == null || odpoved.pocetCelkem == 0) //prazdna odpoved
                    {
                        msgErr = "Chyba při volání ARES API: Vzdálený server vrátil chybu: (404) Nenalezeno. Na požadavek nebyla nalezena žádná data.";
                    }
                    return odpoved;
                }
                // For an empty body, returns null with msgErr as PostVyhledat_Json left it, for
                // example the status message.
                return null;

            }
            catch (Exception ex)
            {
                msgErr = "Chyba při volání ARES API: " + ex.Message;
                if (ex.InnerException != null)
                {
                    msgErr += " " + ex.InnerException.Message;
                }
                return null;
            }
        }

        /// <summary>
        /// Pulls three values out of raw JSON with regular expressions instead of parsing it. Each
        /// lazy group ends at the next double quote, and only the first occurrence of each key is
        /// used. A key that is not found yields an empty string, because a failed match's group
        /// value is empty.
        /// </summary>
        private EkonomickySubjekt TryParseJsonToEkonomickySubjekt(string jsonString)
        {
            EkonomickySubjekt ekonomickySubjekt = new EkonomickySubjekt();

            string patternICO = "\"ico\":\"(.*?)\"";
            string patternObchodniJmeno = "\"obchodniJmeno\":\"(.*?)\"";
            string patternTextAdr = "\"textovaAdresa\":\"(.*?)\"";

            ekonomickySubjekt.ico = Regex.Match(jsonString, patternICO).Groups[1].Value;
            ekonomickySubjekt.obchodniJmeno = Regex.Match(jsonString, patternObchodniJmeno).Groups[1].Value;
            ekonomickySubjekt.sidlo = new Adresa();
            ekonomickySubjekt.sidlo.textovaAdresa = Regex.Match(jsonString, patternTextAdr).Groups[1].Value;

            return ekonomickySubjekt;
        }

        private EkonomickySubjekt TryParseXmlToEkonomickySubjekt(string xmlString)
        {
            EkonomickySubjekt ekonomickySubjekt;
            // Deserialize reports malformed or mismatched XML by throwing
            // InvalidOperationException, which the public callers catch and turn into msgErr.
            XmlSerializer serializer = new XmlSerializer(typeof(EkonomickySubjekt));
            using (var reader = new StringReader(xmlString))
            {
                ekonomickySubjekt = (EkonomickySubjekt)serializer.Deserialize(reader);
            }

            return ekonomickySubjekt;
        }


        private AresAPIOdpovedi TryParseXmlToAresAPIOdpovedi(string xmlString) 
        {
             AresAPIOdpovedi odpoved;
            // The root element must be named AresAPIOdpovedi, which the wrapping in
            // PostVyhledat_AresAPIOdpovedi provides.
            XmlSerializer serializer = new XmlSerializer(typeof(AresAPIOdpovedi));
            using (var reader = new StringReader(xmlString))
            {
                odpoved = (AresAPIOdpovedi)serializer.Deserialize(reader);
            }

            return odpoved;
        }

        private AresAPIOdpovediRZP TryParseXmlToAresAPIOdpovediRZP(string xmlString)
        {
            AresAPIOdpovediRZP odpoved;
            // The root element must be named AresAPIOdpovediRZP, which the wrapping in
            // GetByIcoRZP_AresAPIOdpovediRZP provides.
            XmlSerializer serializer = new XmlSerializer(typeof(AresAPIOdpovediRZP));
            using (var reader = new StringReader(xmlString))
            {
                odpoved = (AresAPIOdpovediRZP)serializer.Deserialize(reader);
            }

            return odpoved;
        }
    }
}
