using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Windows.Forms;

using Syvafen.Fenix.Updater.Definitions.Fenix;
using Syvafen.Fenix.Utilities.Text;


namespace Syvafen.Fenix.Updater.Definitions
{
    /// <summary>
    /// Třída starající se o prohledání databáze nainstalovanýchprogramů
    /// ve stroji.Dále se stará o ktomu aby našla aktualizace.
    /// </summary>
    public class Runner
    {
        #region Attributes
        /// <summary>
        /// Instance updater aplikace,jenž se nemusí instancovat.Protože updater bude vždy!!
        /// </summary>
        private UpdaterProduct updater;
        #endregion
        #region Constructors
        /// <summary>
        /// Products are registered in a fixed order: the updater first, then Fenix, so the
        /// updater's definition always heads the collection.
        /// </summary>
        public Runner()
        {
            // Collection of product definitions.
            products = new Collection<Product>();

            // Create and add updaters product definition object.
            updater = new UpdaterProduct();
            // The same instance is kept in the updater field, so the collection and the field
            // refer to one object.
            products.Add(updater);

            // Create and add FENIX product definition object.
            products.Add(new FenixProduct());
        }
        #endregion
        #region Properties
        /// <summary>
        /// Registered product definitions.
        /// Updater is always here, fenix is also added in constructor.
        /// </summary>
        private Collection<Product> products;
        /// <summary>
        /// Returns the live collection, not a copy, so callers that add or remove items change what
        /// every later search and dialog sees.
        /// </summary>
        public Collection<Product> Products
        {
            get { return products; }
        }
        #endregion
        #region Methods
        /// <summary>
        ///  Provedení detekce všech definic produktů a které z nich lze detekovat.
        /// </summary>
        /// <returns></returns>
        public ProductDetectability CheckDetectability()
        {
            // Builds a new detectability result on each call, so every search re-evaluates which
            // products can be detected at that moment.
            return new ProductDetectability(products);
        }
        #endregion
        #region Methods for updating features

        /// <summary>
        ///  Flag is true, if at least one product is found for update.
        /// </summary>
        private bool isUpdateAvailable;
        public bool IsUpdateAvailable
        {
            get { return isUpdateAvailable; }
        }

        /// <summary>
        /// Interrogate all programs for updates.
        /// </summary>
        public void FindUpdates()
        {
            // Reset before searching so a result from an earlier call never survives a search that
            // finds nothing.
            isUpdateAvailable = false;
            // Only detectable products are searched; with none, the flag stays false.
            foreach (Product item in CheckDetectability().Detectable)
            {
                item.Detector.StartSearchUpdates();

                // If any found, return from this method.
                if (item.Detector.IsUpdateAvailable())
                {
                    isUpdateAvailable = true;
                    // Stops at the first product with updates, so products after it are not
                    // searched by this call; CollectUpdates relies on each detector's own earlier
                    // search result.
                    break;
                }
            }
        }

        /// <summary>
        /// Offers all applicable updates.
        /// </summary>
        /// <returns></returns>
        public Dictionary<Product, String> CollectUpdates()
        {
            Dictionary<Product, String> updates = new Dictionary<Product, String>();

            // Asks each detector again rather than reading isUpdateAvailable, so the result
            // reflects whatever searches the detectors have already run.
            foreach (Product item in CheckDetectability().Detectable)
            {
                if (item.Detector.IsUpdateAvailable())
                {
                    // Dictionary.Add throws on a duplicate key, so the same product instance must
                    // not appear twice among the detectable products.
                    updates.Add(item, FormatUpdateText(item.Detector.GetCollectionUpdates()));
                }
            }
            return updates;
        }

        /// <summary>
        /// Format the update text.
        /// </summary>
        /// <returns></returns>
        public static string FormatUpdateText(Collection<Feature> foundNewerFeatures)
        {
            // The heading line is always written, so an empty feature collection still yields one
            // line of text.
            TextBuilder log = new TextBuilder();

            log.AppendLine("Upozornění na nové verze ...");

            foreach (Feature item in foundNewerFeatures)
            {
                // Each feature adds one line, for example description "Core", key "C1" and version
                // 4.2 give a line naming Core [C1] and (4.2).
                log.AppendLine(string.Format("Pro součást \"{0}\" [{1}] je připravena verze ({2}) ke stažení.", item.Description, item.KeyName, item.Version.ToString()));
            }

            return log.ToString();
        }
        #endregion
        #region Configurations

        /// <summary>
        /// Ptá se uživatele zda se má spustit konfigurace  které se dají nastavit ručně.
        /// Ty aktualizace, které se zatím nepodařilo aplikovat z příčin nenajití 
        /// ovládaného produktu v seznamu updaterem, nebo v systému.
        /// </summary>
        /// <returns></returns>
        public bool IsSetConfigurations()
        {
            bool result = false;
            // Set window, create, fill and display it.
            ManualConfigurationForm manual = new ManualConfigurationForm(products);
            // ShowDialog blocks until the form closes; only an OK result counts as configured, and
            // closing or cancelling returns false.
            manual.ShowDialog();
            if (manual.DialogResult == DialogResult.OK)
            {
                result = true;
            }
            return result;
        }
        #endregion
    }
}
