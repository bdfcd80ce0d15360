namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Rozhraní pro příkaz.
	/// </summary>
	public interface ICommand {
		/// <summary>
		/// The command carries its own state; Execute takes no arguments and returns nothing.
		/// </summary>
		void Execute();
	}
}
