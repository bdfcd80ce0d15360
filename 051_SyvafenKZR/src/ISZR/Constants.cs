namespace Syvafen.KZR.ISZR
{
	/// <summary>
	/// Konstanty pro použití v aplikaci KZR1 Administrace ISZR
	/// </summary>
	public static class Constants
	{
		/// <summary>
		/// Readonly, not const: referencing assemblies see a changed value without recompiling.
		/// </summary>
		public static readonly string RobVerzeSchemata = "ROBVerze2.1.0";
	}
}
