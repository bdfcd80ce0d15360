using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Obecné rozhraní pro kontrolér zobrazení obsahu, které umožňuje pracovat s obsahem zobrazujícím výpis záznamů.
	/// </summary>
	public interface IListContentController<T> : IContentController
	{
		/// <summary>
		/// The event arguments carry the new current item, typed as T.
		/// </summary>
		event EventHandler<CurrentItemChangedEventArgs<T>> CurrentItemChanged;
	}
}
