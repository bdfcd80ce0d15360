/*
 * Wraps one shared progress window in static methods and copies each start or end of a step into
 * the main log. ShowWindow or ShowWindowForPatch creates the window once. HideWindow hides it and
 * drops the reference, so a later show builds a new window. The message, progress and cursor
 * methods call the window directly, so they require it to be shown first.
 */
using System;
using System.Windows.Forms;

using Syvafen.Fenix.UpdateService;

namespace Syvafen.Fenix.UpdateService
{
    internal class ProcessWatch
    {
        static frmProcessWatch fpw;

        /// <summary>
        /// Returns IntPtr.Zero while no window exists.
        /// </summary>
        public static IntPtr Handle
        {
            get
            {
                if (fpw == null)
                {
                    return IntPtr.Zero;
                }
                return fpw.Handle;
            }
        }

        public static void ShowWindow()
        {
            if(fpw == null)
            {
                fpw = new frmProcessWatch();
                fpw.Show();
            }
        }

        /// <summary>
        /// Works like ShowWindow, but the window is stretched by the factor 0.8 and shows a marquee
        /// at speed 250. It does nothing if a window already exists.
        /// </summary>
        public static void ShowWindowForPatch()
        {
            if (fpw == null)
            {
                fpw = new frmProcessWatch();
                fpw.Stretch(0.8);
                fpw.SetMarqueeProgress(true, 250);
                fpw.Show();
            }
        }

        public static void SetMarqueeProgress(bool MarqueeProgress, int MarqueeAnimationSpeed = 100)
        {
            if (fpw != null)
            {
                fpw.SetMarqueeProgress(MarqueeProgress, MarqueeAnimationSpeed);
            }
        }
        public static void HideWindow()
        {
            if (fpw != null)
            { 
                fpw.Hide(); 
                fpw = null; 
            }
        }

        /// <summary>
        /// Logs "Začátek: " for an unfinished step and "Konec: " for a finished one, using the raw
        /// text, so GetMainReviewText can pair them. Only the displayed text is adjusted
        /// afterwards. Example: "Copy" shows as "Copy ..." while running and as "Copy." when done.
        /// </summary>
        public static void AddProcessMessage(string ProcessMessage, bool IsChecked, bool ReplaceLast = false)
        {
            if (ReplaceLast == true)
            {
                RemoveLastProcessMessage();
            }

            if (IsChecked == false)
            {
                LoggingSupport.WriteLog("Začátek: " + ProcessMessage, LoggingSupport.LogMessageLevel.Main);
            }
            else
            {
                LoggingSupport.WriteLog("Konec: " + ProcessMessage, LoggingSupport.LogMessageLevel.Main);
            }

            if (IsChecked == false)
            {
                if (ProcessMessage.EndsWith(" ...") == false)
                {
                    ProcessMessage += " ...";
                }
            }
            else
            {
                if (ProcessMessage.EndsWith(" ...") == true)
                {
                    ProcessMessage = ProcessMessage.Substring(0, ProcessMessage.Length - 4);
                }

                if (ProcessMessage.EndsWith(".") == false)
                {
                    ProcessMessage += ".";
                }
            }

            fpw.AddProcessMessage(ProcessMessage, IsChecked);
        }

        public static void RemoveLastProcessMessage()
        {
               fpw.RemoveLastProcessMessage();
        }

        public static void ResetProgresBar(int Maximum = 100)
        {
            fpw.SetMarqueeProgress(false, 100);
            fpw.ResetProgresBar(Maximum);
        }

        public static void SetProgresBarValue(int Value)
        {
            fpw.SetProgresBarValue(Value);
        }

        /// <summary>
        /// DoEvents lets the window process pending messages, so the cursor change appears before
        /// this thread continues working.
        /// </summary>
        public static void SetWaitCursor()
        {
            fpw.SetWaitCursor();
            Application.DoEvents();
        }

        public static void SetDefaultCursor()
        {
            fpw.SetDefaultCursor();
            Application.DoEvents();
        }

        public static void SetInfoDescription(string Value)
        {
            fpw.SetInfoDescription(Value);
        }
        
        public static void ResetInfoDescription()
        {
            fpw.ResetInfoDescription();
        }
    }
}
