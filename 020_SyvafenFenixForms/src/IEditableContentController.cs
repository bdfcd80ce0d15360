using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Rozhraní pro kontrolér zobrazení obstahu, který umožňuje reagovat na potvrzení akce uplatněnou v obsahu.
	/// </summary>
	public interface IEditableContentController : IContentController
	{
		/// <summary>
		/// Uložení změn církající se obsahu
		/// </summary>
		void Save();
		/// <summary>
		/// Zrušení činnost obsahu
		/// </summary>
		void Cancel();
	}
}
