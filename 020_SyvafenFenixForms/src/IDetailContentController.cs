/*
 * Contract for a content controller that reloads its shown data for a given master object.
 */
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	public interface IDetailContentController<TMaster> : IContentController
	{
		void ChangeDataInContentFor( TMaster master );
	}
}
