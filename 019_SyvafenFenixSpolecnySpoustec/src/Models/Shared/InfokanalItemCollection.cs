/*
 * Loads a news feed, keeps the entries that have not expired and turns each into an InfokanalItem
 * with a command that opens its first link. GetFeed reads the feed on a thread-pool task and turns
 * any failure into null, and the private constructor then leaves the collection empty. Which posts
 * count as displayed is kept in the application settings as a list of entry ids. Each build
 * rewrites that list from the items just created, and opening a link adds the item's id to it.
 */
using System;
using System.Collections.Specialized;
using System.Collections.ObjectModel;
using System.Linq;
using System.ServiceModel.Syndication;
using System.Threading.Tasks;
using System.Xml;
using System.Xml.Linq;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

public class InfokanalItemCollection : ObservableCollection<InfokanalItem>
{
    public static async Task<InfokanalItemCollection> BuildInfokanalItemCollectionAsync()
    {
        return new InfokanalItemCollection(await GetFeed());
    }

    private InfokanalItemCollection(SyndicationFeed feed)
    {
        if (feed != null)
        {
            Clear();

            foreach (SyndicationItem element in feed.Items)
            {
                // Only the first extension element named expDate is read. An entry without one, or
                // whose text DateTime.TryParse cannot read, is kept.
                var expData = element.ElementExtensions.FirstOrDefault(x => x.OuterName == "expDate");
                //Pokud element ze kterého se vytváří objekt obsahuje datum expirace a datum expirace je menší nebo rovno aktuálnímu času, nepřidá se element do kolekce
                if (expData == null || (!DateTime.TryParse(expData.GetObject<XElement>().Value, out DateTime expParsedDate)) || expParsedDate > DateTime.Now)
                {
                    InfokanalItem infoItem = new()
                    {
                        Guid = element.Id,
                        Title = element.Title?.Text.ToString(),
                        Description = string.Empty,
                        PubDate = element.PublishDate.ToString("dd.MM.yyyy"),
                        Link = element.Links.FirstOrDefault()?.Uri,
                        Displayed = Properties.Settings.Default.DisplayedInfokanalPosts.Contains(element.Id)
                    };
                    // The lambda captures this entry and this item, so each command opens its own
                    // entry's first link and marks only that item.
                    infoItem.OpenHttpLinkCommand = new CommandHandler(() => OnOpenHttpLinkCommand(element.Links.FirstOrDefault()?.Uri, infoItem), true);

                    Add(infoItem);
                }
            }

            // The saved list is rebuilt from the items now in the collection, so ids of expired
            // posts or posts that left the feed are dropped. Because this only runs when the feed
            // loaded, a failed load leaves the saved list untouched.
            var newCol = new StringCollection();
            newCol.AddRange(this.Where(@where => @where.Displayed).Select(select => select.Guid).ToArray());
            Properties.Settings.Default.DisplayedInfokanalPosts = newCol;
            Properties.Settings.Default.Save();
        }
    }

    /// <summary>
    /// Only an absolute http or https URI is passed to explorer. If starting the process throws,
    /// the exception is swallowed before the item is marked displayed or its id is saved.
    /// </summary>
    private void OnOpenHttpLinkCommand(Uri openHttpLinkCommandUri, InfokanalItem item)
    {
        try
        {
            if (openHttpLinkCommandUri == null || !openHttpLinkCommandUri.IsAbsoluteUri ||
                (openHttpLinkCommandUri.Scheme != Uri.UriSchemeHttp && openHttpLinkCommandUri.Scheme != Uri.UriSchemeHttps))
                return;

            System.Diagnostics.Process.Start("explorer", openHttpLinkCommandUri.AbsoluteUri);
            item.Displayed = true;
            Properties.Settings.Default.DisplayedInfokanalPosts.Add(item.Guid);
            Properties.Settings.Default.Save();
        }
        catch (Exception) { }
    }

    /// <summary>
    /// SyndicationFeed.Load blocks, so it runs inside a started task. A network, XML or feed-format
    /// error surfaces at the await and becomes null.
    /// </summary>
    private static async Task<SyndicationFeed> GetFeed()
    {
        try
        {
            var t = Task.Factory.StartNew(() =>
            {
                var settings = new XmlReaderSettings { Async = true };
                return SyndicationFeed.Load(XmlReader.Create(@"https://news.example/atom-news.html", settings));
            });

            // WhenAll over the single task finishes when that task does, and the next await then
            // yields the loaded feed.
            await Task.WhenAll(t);
            return await t;
        }
        catch
        {
            return null;
        }
    }
}
