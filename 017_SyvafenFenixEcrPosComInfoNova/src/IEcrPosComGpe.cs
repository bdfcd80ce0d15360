/*
 * Declares the COM contract that EcrPosComGpe implements and names as its default interface, so it
 * is the interface COM clients get. The SetPosParams overloads must run before the operations,
 * because they build the communicator that each operation uses.
 */
using System;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.EcrPosComInfoNova
{
    [ComVisible(true)]
    public interface IEcrPosComGpe
    {
        [ComVisible(true)]
        EcrPosComGpe.CardTransResult DoPayment(double amount, string referenceNo);

        [ComVisible(true)]
        EcrPosComGpe.CardTransResult DoCancellation(double amount, string authCode);

        [ComVisible(true)]
        EcrPosComGpe.CardTransResult DoRefund(double amount);

        [ComVisible(true)]
        void Dispose();

        [ComVisible(true)]
        EcrPosComGpe.CardTransResult DoTotal();

        [ComVisible(true)]
        void SetPosParams1(string comAddress);

        /// <summary>
        /// The logging and logPeriod integers are cast by the class to its Logging and
        /// LoggingPeriod enums.
        /// </summary>
        [ComVisible(true)]
        void SetPosParams2(string comAddress, Int32 logging, string logPath, Int32 logPeriod);

        [ComVisible(true)]
        void SetPosParams3(string comAddress, Int32 logging, string logPath, Int32 logPeriod, String currencyCode, String ecrId);

    }
}
