/*
 * Exposes the product report to COM clients: CreateReport asks the FenixProductDetector held in
 * Reporter to build the installed product and returns that product's report text. Any failure is
 * logged under the method's full name and then rethrown unchanged.
 */
using System;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Internals;
using Syvafen.Fenix.SpolecneKlient.Licensing;

namespace Syvafen.Fenix.Updater.Definitions.Fenix
{
    /// <summary>
    /// Com interface presenting functionalities of updater definitiona
    /// for fenix product.
    /// </summary>
    [ComVisible(true)
    , ClassInterface(ClassInterfaceType.None)
    , Guid("B30E9F1D-BCB3-4807-8393-4AF81BAC73A7")]
    public class FenixComFacade : IFenixComFacade
    {
        /// <summary>
        /// This property is settable, so another detector can replace the default one the
        /// constructor creates. CreateReport uses whatever detector is assigned when it is called.
        /// </summary>
        public FenixProductDetector Reporter { get; set; }

        public FenixComFacade()
        {
            Reporter = new FenixProductDetector();
        }

        public string CreateReport()
        {
            try
            {
                return Reporter.BuildInstalled().CreateReport();
            }
            catch (Exception ex)
            {
                var ew = new ErrorLogWriter();
                ew.WriteError($"{typeof(FenixComFacade).FullName}.CreateReport", ex);
                // A bare throw keeps the original stack trace, so the COM caller still receives
                // the failure after it has been logged.
                throw;
            }
        }
    }
}
