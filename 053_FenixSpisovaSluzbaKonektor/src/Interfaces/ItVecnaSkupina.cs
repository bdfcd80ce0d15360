/*
 * COM-visible subject-group contract: an untyped item array plus a getter-only array of choice
 * enums naming each item's element.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItVecnaSkupina
    {
        void AddItemsElementName(ItemsChoiceType itemsElementName);

        object[] Items { get; set; }
        ItemsChoiceType[] ItemsElementName { get; }
    }
}
