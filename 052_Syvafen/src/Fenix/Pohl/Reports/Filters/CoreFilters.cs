/*
 * Builds the parts of a filter description that the report filter classes share. Each helper
 * returns a new StringBuilder fragment for the caller to append. The fragment is a payment-method
 * line, or a line naming the selected types, which are looked up through the shared Cache for the
 * given server.
 */
using System;
using System.Collections.Generic;
using System.Text;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Reports.Filters
{
    internal static class CoreFilters
    {
        /// <summary>
        /// Returns an empty builder for Neuvedeno. Otherwise it writes an indented label followed
        /// by the method's name. A value with no case gets the label only.
        /// </summary>
        internal static StringBuilder GetTextPohledavkaUhrada(EnPohledavkaZpusobUhrady zpusobUhrady)
        {
            StringBuilder custText = new StringBuilder();
            if (!zpusobUhrady.Equals(EnPohledavkaZpusobUhrady.Neuvedeno))
            {
                custText.Append(String.Format("{0}Způsob úhrady", new String(' ', "Filtr: ".Length)));
                switch (zpusobUhrady)
                {
                    case EnPohledavkaZpusobUhrady.BankovniPrevod:
                        custText.AppendLine(String.Format("Bankovní převod"));
                        break;
                    case EnPohledavkaZpusobUhrady.Slozenka:
                        custText.AppendLine(String.Format("Složenka"));
                        break;
                    case EnPohledavkaZpusobUhrady.Pokladna:
                        custText.AppendLine(String.Format("Pokladna"));
                        break;
                    case EnPohledavkaZpusobUhrady.SIPO:
                        custText.AppendLine(String.Format("SIPO"));
                        break;
                    case EnPohledavkaZpusobUhrady.ZeMzdy:
                        custText.AppendLine(String.Format("Ze mzdy"));
                        break;
                }
            }

            return custText;
        }

        internal static StringBuilder GetTextPohledavkyTypPohledavky(CDbServer dbServer, string typPohledavkyIdSeznam)
        {
            StringBuilder custText = new StringBuilder();
            custText.Append("Typ předpisu: ");
            // Splitting drops empty entries and the list is sorted as text, so "10,,2" becomes
            // ["10", "2"], with "10" first. A null list is treated as empty.
            List<string> custSeznam = new List<string>((typPohledavkyIdSeznam ?? String.Empty).Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries)); custSeznam.Sort();
            // No ids at all gives the text "vše".
            if (custSeznam.Count.Equals(0))
            {
                custText.AppendLine("vše");
            }
            else
            {
                List<String> custTypPohledavkySeznam = new List<String>();
                foreach (string custTypPohledavkyId in custSeznam)
                {
                    // short.TryParse accepts surrounding spaces by default, so " 2" parses. An
                    // entry that fails, such as "x", is skipped with no message.
                    if (short.TryParse(custTypPohledavkyId, out short custTypPohledavkyInt))
                    {
                        // Goes through Cache.Instance with the caller's server, so passing a
                        // different server object starts a fresh cache.
                        TypPohledavky typPohled = Cache.Instance(dbServer).GetTypPohledavky(custTypPohledavkyInt);
                        custTypPohledavkySeznam.Add(String.Format("{0} {1}", typPohled.ZkratkaPohledavky, typPohled.TxtTypPoh.Trim()));
                    }
                }
                // If no entry parsed, the line holds only the "Typ předpisu: " prefix.
                custText.AppendLine(String.Join(", ", custTypPohledavkySeznam));
            }

            return custText;
        }
    }
}
