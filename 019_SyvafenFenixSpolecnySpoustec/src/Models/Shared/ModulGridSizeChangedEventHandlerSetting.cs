/*
 * Hooks a hosted module application to the size of its WPF grid once the application has started.
 * After an optional delay, a background thread waits for the process to run and its form to load.
 * On the grid's dispatcher, it adds one SizeChanged handler that forwards each new size to the
 * application, reads the grid's current size and applies it once. Meanwhile the async method polls
 * every 20 ms until the thread ends or the timeout token cancels. It stores the outcome in
 * aplikace.SizeChangedSubscribed and finally calls SetWindowPos on the panel. Both methods need a
 * module whose ModulAplikace is set.
 */
using Syvafen.Fenix.SpolecnySpoustec.Models.Abstracts;
using System;
using System.Threading;
using System.Threading.Tasks;
using System.Windows;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

internal class ModulGridSizeChangedEventHandlerSetting
{
    private Thread thread;
    private int accessTimeout;
    private int startDelay;
    private MainWindowModel vybranyModul;
    private Abstracts.Aplikace aplikace;
    /// <summary>
    /// Written by the worker thread and read by the async method after the thread has ended.
    /// </summary>
    private volatile bool actionSucceeded;

    public ModulGridSizeChangedEventHandlerSetting(MainWindowModel VybranyModul, int StartDelay, int AccessTimeout)
    {
        vybranyModul = VybranyModul;
        aplikace = VybranyModul?.ModulAplikace;
        startDelay = StartDelay;
        accessTimeout = AccessTimeout;
    }

    public async Task<bool> SetModulGridSizeChangedHandler()
    {
        if (startDelay > 0)
            await Task.Delay(startDelay);

        // max. načítací doba v ms
        var cts = new CancellationTokenSource(accessTimeout);

        // Start the thread.
        actionSucceeded = false;
        thread = new(() => ExecuteAction(cts));
        thread.IsBackground = true;
        thread.Start();
        try
        {
            do
            {
                await Task.Delay(20);
                // On timeout this throws, the catch records false and the background thread is
                // left to stop on its own.
                cts.Token.ThrowIfCancellationRequested();
            } while (thread.IsAlive);

            aplikace.SizeChangedSubscribed = actionSucceeded;
        }
        catch
        {
            aplikace.SizeChangedSubscribed = false;
        }
        finally
        {
            cts.Dispose();

            // Runs on success, timeout or error alike, and places the panel at the origin with its
            // current width and height.
            SupportStaticDLLsAndConstants.SetWindowPos(aplikace.Panel.Handle, IntPtr.Zero,
            0, 0, aplikace.Panel.Width, aplikace.Panel.Height, 84);
        }
        return aplikace.SizeChangedSubscribed;
    }

    private void ExecuteAction(CancellationTokenSource cancellationTokenSource)
    {
        try
        {
            if (aplikace != null)
            {
                // čekání než se aplikace natáhne a je připravena na vstup
                while (!aplikace.IsProcessRunning() || !aplikace.FormLoadSuccess)
                {
                    Thread.Sleep(20);
                    cancellationTokenSource.Token.ThrowIfCancellationRequested();
                }

                double height = 0, width = 0;
                vybranyModul.ModulAplikaceGrid.Dispatcher.Invoke(() =>
                {
                // This guard keeps repeated calls from adding a second SizeChanged handler to the
                // same grid.
                if (!aplikace.SizeChangedSubscribed)
                {
                    // Od této doby bude načítám aplikace naroztahovat a dynamicky měňit její velikost podle velikosti zvoleného panelu
                    vybranyModul.ModulAplikaceGrid.SizeChanged += new SizeChangedEventHandler((e, v) =>
                    {
                        vybranyModul.ModulAplikace.ZmenitVelikostAplikace(v.NewSize.Height, v.NewSize.Width);
                    });
                    vybranyModul.ModulAplikace.SizeChangedSubscribed = true;
                }

                // The grid size is read inside Invoke because WPF element properties must be read
                // on their own thread. The resize itself runs afterwards on the worker thread.
                height = vybranyModul.ModulAplikaceGrid.ActualHeight;
                width = vybranyModul.ModulAplikaceGrid.ActualWidth;
                });

                aplikace.ZmenitVelikostAplikace(height, width);
                actionSucceeded = true;
            }
        }
        catch
        {
            // Any failure on the worker thread, including cancellation by the token, clears the
            // subscribed flag.
            aplikace.SizeChangedSubscribed = false;
        }
    }
}
