/*
 * Contract for a view that paints a Configuration and signals closing.
 */
using System;


namespace Syvafen.Fenix.Updater.Definitions.Forms
{
    public interface IConfigurationView
    {
        event EventHandler Closing;

        void Paint(Configuration model);
    }
}
