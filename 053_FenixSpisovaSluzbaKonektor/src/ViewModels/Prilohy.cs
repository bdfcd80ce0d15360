/*
 * Holds three settable values: the Cesta and Nazev strings and a Check flag.
 */
namespace Fenix.SpisovaSluzba.Konektor.ViewModels
{
	public class Prilohy
	{
		public string Cesta { get; set; }
		public string Nazev { get; set; }
        public bool Check { get; set; }
    }
}
