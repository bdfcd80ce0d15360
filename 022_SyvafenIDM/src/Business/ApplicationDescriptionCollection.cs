/*
 * Keyed list of application descriptions indexed by their Kod, so adding a second item with a code
 * already present throws ArgumentException.
 */
namespace Syvafen.IDM.Business
{
    using System.Collections.ObjectModel;

    public class ApplicationDescriptionCollection : KeyedCollection<string, ApplicationDescription>
    {
        protected override string GetKeyForItem(ApplicationDescription item)
        {
            return item.Kod;
        }

        public void Add(string kod, string nazev)
        {
            this.Add(new ApplicationDescription(kod, nazev));
        }
    }
}
