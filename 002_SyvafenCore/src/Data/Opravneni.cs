namespace Syvafen.Core.Enumy
{
	/// <summary>
	/// Kódy funkcí, pro které se ověřuje oprávnění přihlášeného (Session.JeOpravnenProFunkci).
	/// </summary>
	public enum enFunkce
	{
		/// <summary>
		/// Správa fyzické struktury (areály, budovy, adresy) - kód 402 jako u budov a místností.
		/// </summary>
		RIS_SPRAVA = 402
	}
}

namespace Syvafen.Core.Data
{
	/// <summary>
	/// Kódy rolí předávané do Session.JeOpravnenProFunkci.
	/// </summary>
	public static class enRole
	{
		/// <summary>
		/// Úprava stanovišť - fyzická struktura (402).
		/// </summary>
		public const int Orsupravastanovist = 402;
	}

	/// <summary>
	/// Kódy oprav (úprav) předávané do Session.JeOpravnenProFunkci.
	/// </summary>
	public static class Oprava
	{
		/// <summary>
		/// Přidělení úvazku - organizační struktura (302).
		/// </summary>
		public const int PrideleniUvazku = 302;
	}
}
