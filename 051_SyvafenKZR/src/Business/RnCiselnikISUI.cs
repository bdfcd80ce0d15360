using System;
using System.Data.OleDb;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Implementace tøídy RnCiselnikISUI
	/// </summary>
	public class RnCiselnikISUI
	{
		#region properties

		/// <summary>
		/// Primárni klíè, nemá jiný význam
		/// </summary>
		public int IdCiselnikISUI { get; set; }

		/// <summary>
		/// Kód položky číselníku
		/// </summary>
		public int kod { get; set; }

		/// <summary>
		/// Název pøíslušného èíselníku
		/// </summary>
		public String Nazev { get; set; }

		/// <summary>
		/// Zkrácený název pøíslušného èíselníku
		/// </summary>
		public String ZkracenyNazev { get; set; }

		/// <summary>
		/// Popis kódu èíselníku
		/// </summary>
		public String Popis { get; set; }

		/// <summary>
		/// Datum zaèátku platnosti
		/// </summary>
		public DateTime ZacatekPlatnosti { get; set; }

		/// <summary>
		/// Datum konce platnosti
		/// </summary>
		public DateTime? KonecPlatnosti { get; set; }

		/// <summary>
		/// Typ èíselníku ISUI
		/// </summary>
		public enTypCiselnikuISUI TypCiselnikuISUI { get; set; }

		#endregion properties
	}
}
