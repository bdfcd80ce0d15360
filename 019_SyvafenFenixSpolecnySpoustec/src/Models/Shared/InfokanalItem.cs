using System;
using System.ComponentModel;
using System.Windows.Input;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    /// <summary>
    /// P4B - součást feature Fenix Informační kanál -> model jedné novinky
    /// </summary>
    public sealed class InfokanalItem : BaseViewModel
    {
        private string guid;
        public string Guid
        {
            get { return guid; }
            set { guid = value; }
        }
        private string title;
        public string Title
        {
            get { return title; }
            set { title = value; }
        }
        private string description;
        public string Description
        {
            get { return description; }
            set { description = value; }
        }
        private Uri link;
        public Uri Link
        {
            get { return link; }
            set { link = value; }
        }
        /// <summary>
        /// datum vytvoření novinky
        /// </summary>
        private string pubDate;
        public string PubDate
        {
            get { return pubDate; }
            set { pubDate = value; }
        }
        /// <summary>
        /// datum exspirace, po kterém už není novika validní (nyní není využito, používá se jen number of weeks k zobrazení)
        /// </summary>
        private string expDate;
        public string ExpDate
        {
            get { return expDate; }
            set { expDate = value; }
        }
        /// <summary>
        /// (local client info) Pokud byla novinka na tomto PC již zobrazena, v továrním nastavení je false
        /// </summary>
        private bool displayed;
        /// <summary>
        /// P4B - zachytává, jestli je daná novinka Displayed
        /// </summary>
        public bool Displayed
        {
            get { return displayed; }
            // Only Displayed raises change notification, so the other properties are not refreshed
            // in bound views after the item is first shown.
            set 
            { 
                displayed = value;
                NotifyPropertyChanged("Displayed");
            }
        }
        public ICommand OpenHttpLinkCommand { get; set; }
    }
}
