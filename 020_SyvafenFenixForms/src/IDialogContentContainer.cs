using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Kontejner (type=object) pro <see cref="IContentContainer"/>, který je dialogem (modal).
	/// </summary>
	public interface IDialogContentContainer : System.IDisposable
	{
		/// <summary>
		/// Umožňuje získat objekt reprezentující tento kontejner.
		/// </summary>
		object Container {get;}

		/// <summary>
		/// Změní titulek kontejneru na zadaný titulek a ikonu.
		/// </summary>
		/// <param name="title">Titulek kontejneru</param>
		void ChangeTitle(TextWithIcon title);

		/// <summary>
		/// Umístí do kontejneru zobrazení obsahu.
		/// Existující zobrazení obsahu kontejneru je odstraněno ohledně toho, jestli ho mohl odstranit jeho kontroler.
		/// </summary>
		/// <param name="content">Control reprezentující zobrazení obsahu.</param>
		void ArrangeContent(Control content);
		
		/// <summary>
		/// Zobrazí kontejner.
		/// </summary>
		DialogResult ShowDialog();
	}
}
