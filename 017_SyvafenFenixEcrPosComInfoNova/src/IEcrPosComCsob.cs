/*
 * Declares a COM-visible contract that returns EcrPosComCsob.CardTransResult values. It offers the
 * same SetPosParams overloads and the same payment, cancellation, refund, total and dispose
 * operations as IEcrPosComGpe. It adds CheckTerminalReady and GetCzechRefuseReason, which take a
 * refuse reason string and return a string.
 */
using System;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.EcrPosComInfoNova
{

    [ComVisible(true)]
    public interface IEcrPosComCsob
    {
        [ComVisible(true)]
        EcrPosComCsob.CardTransResult DoPayment(double amount, string referenceNo);

        [ComVisible(true)]
        EcrPosComCsob.CardTransResult DoCancellation(double amount, string authCode);

        [ComVisible(true)]
        EcrPosComCsob.CardTransResult DoRefund(double amount);

        [ComVisible(true)]
        void Dispose();

        [ComVisible(true)]
        EcrPosComCsob.CardTransResult DoTotal();

        [ComVisible(true)]
        void SetPosParams1(string comAddress);

        /// <summary>
        /// The Int32 arguments take the numeric values of the logging settings.
        /// </summary>
        [ComVisible(true)]
        void SetPosParams2(string comAddress, Int32 logging, string logPath, Int32 logPeriod);

        [ComVisible(true)]
        void SetPosParams3(string comAddress, Int32 logging, string logPath, Int32 logPeriod, String currencyCode, String ecrId);

        [ComVisible(true)]
        void CheckTerminalReady();

        [ComVisible(true)]
        string GetCzechRefuseReason(string refuseReason);
    }
}
