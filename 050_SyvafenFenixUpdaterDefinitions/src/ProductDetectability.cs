/*
 * Sorts products by whether their detector can find them. Those that cannot be found are the ones
 * the user has to configure by hand.
 */
using System.Collections.ObjectModel;

namespace Syvafen.Fenix.Updater.Definitions
{
    public class ProductDetectability
    {
        private Collection<Product> detectable = new Collection<Product>();
        private Collection<Product> notDetectable = new Collection<Product>();

        public Collection<Product> Detectable
        {
            get { return this.detectable; }
        }

        public Collection<Product> NotDetectable
        {
            get { return this.notDetectable; }
        }

        /// <summary>
        /// True as soon as one product cannot be detected.
        /// </summary>
        public bool IsConfigurationRequired
        {
            get
            {
                return this.NotDetectable.Count > 0;
            }
        }

        /// <summary>
        /// Each product goes into exactly one of the two lists and keeps its original order. A null
        /// collection fails in the foreach.
        /// </summary>
        public ProductDetectability(Collection<Product> toBeSorted)
        {
            foreach (Product product in toBeSorted)
            {
                if (product.Detector.CanDetect())
                {
                    this.detectable.Add(product);
                }
                else
                {
                    this.notDetectable.Add(product);
                }
            }
        }
    }
}
