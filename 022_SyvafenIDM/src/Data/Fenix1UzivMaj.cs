using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Seznam majitelů přihlášeného uživatele
    /// </summary>
	[DbTable("uzivmaj")]
	public class Fenix1UzivMaj : ClassDatabaseIO
	{
		#region Properties

		/// <summary>
		/// No query or filter is set here, so whatever the base class does by default applies to
		/// this table.
		/// </summary>
		[DbColumn("id_uziv", true, false)]
		public int IdUzivatele { get; set; }

		[DbColumn("ico", false, false)]
		public decimal Ico { get; set; }
				
		#endregion

		#region Constructors
		
		/// <summary>
		/// Konstruktor načtení všech vazeb uživatelů a majitelů.
		/// </summary>
		public Fenix1UzivMaj() : base(SQLConfig.enUloziste.Fenix1)
		{}
        		
		#endregion
	}
}
