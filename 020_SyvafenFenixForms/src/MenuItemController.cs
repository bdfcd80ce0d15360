/*
 * Base for command menu items: holds the title, a text with an optional icon, that menu builders
 * read through the overridable Title property. A subclass built with the parameterless constructor
 * leaves the title null until it calls setTitleValue.
 */
using System;
using System.Drawing;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Abstraktní třída pro strukturu položky menu příkazů.
	/// </summary>
	public abstract class MenuItemController {
		private TextWithIcon title;

		public virtual TextWithIcon Title
		{
			get { return title; }
		}

		/// <summary>
		/// Unlike the text-based constructors, this rejects null rather than wrapping it.
		/// </summary>
		protected void setTitleValue( TextWithIcon title )
		{
			if ( title == null ) {
				throw new ArgumentNullException( "title" );
			}
			this.title = title;
		}

		public MenuItemController( TextWithIcon title ) {
			if ( title == null ) {
				throw new ArgumentNullException( "title" );
			}
			this.title = title;
		}

		public MenuItemController( string text, Icon icon ) {
			title = new TextWithIcon( text, icon );
		}

		protected MenuItemController( string text ) {
			title = new TextWithIcon( text );
		}

		protected MenuItemController() {
		}
	}
}
