/*
 * Declares the progress window type with an empty constructor body.
 */
using System.Windows;
using Fenix.SpisovaSluzba.Konektor;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    public partial class FrmProgress : Window
    {
        public FrmProgress()
        {
        }
    }
}
