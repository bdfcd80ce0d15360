/*
 * Exposes a card terminal to COM clients as a class with a default interface. A caller first picks
 * one of the SetPosParams overloads to build a ComCommunicatorGpe, then calls one operation:
 * DoPayment, DoCancellation, DoRefund or DoTotal. Each operation turns the communicator's
 * CardTransactionResult into the COM-marshallable CardTransResult struct, keeps it in
 * _tranResultGpe and returns it. Every operation disposes the communicator in its finally block,
 * whether it succeeds or fails. Exceptions are never passed to the COM caller; they come back as a
 * result with code PosNotConnected and the exception message appended.
 */
using System;
using Infonova.InoIOTunnelPlugin;
using Syvafen.Fenix.EcrPosComInfoNova;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;

namespace Syvafen.Fenix.EcrPosComInfoNova
{
    /// <summary>
    /// The three GUIDs of the Visual Basic ComClass attribute are, in order, the class ID, the
    /// interface ID and the events ID used at COM registration.
    /// </summary>
    [ComVisible(true)]
    [ComClass("4D1D4811-C2C4-46DD-AF51-04FCC6DADF4B", "12E3E20C-705A-475F-B4E8-7A80744E41BA", "03CE88A4-3E17-441F-AD77-6FB30E117D2F")]
    [ComDefaultInterface(typeof(IEcrPosComGpe))]
    public class EcrPosComGpe : IEcrPosComGpe, IDisposable
    {
        /// <summary>
        /// Set only by the SetPosParams overloads; it is null until one of them runs, so an
        /// operation called first throws NullReferenceException inside its try and returns
        /// PosNotConnected.
        /// </summary>
        private ComCommunicatorGpe _comCommunicatorGpe;
        /// <summary>
        /// Only ever assigned and then returned by the operations, so it holds the last result
        /// handed out.
        /// </summary>
        private CardTransResult _tranResultGpe;

        public EcrPosComGpe()
        {
        }

        public void SetPosParams1(string comAddress)
        {
            // Drops the old reference and forces a full collection, then waits for pending
            // finalizers, so unreachable objects are finalized before a new communicator is built
            // on the address.
            _comCommunicatorGpe = null;
            GC.Collect();
            GC.WaitForPendingFinalizers();
            _comCommunicatorGpe = new ComCommunicatorGpe(comAddress);
        }
        public void SetPosParams2(string comAddress, int logging, string logPath, int logPeriod)
        {
            _comCommunicatorGpe = null;
            GC.Collect();
            GC.WaitForPendingFinalizers();
           
            // The int arguments are cast straight to the Logging and LoggingPeriod enums; an
            // out-of-range number becomes an undefined enum value rather than an error.
            _comCommunicatorGpe = new ComCommunicatorGpe(comAddress, (Logging)logging, logPath, (LoggingPeriod)logPeriod);
        }
        public void SetPosParams3(string comAddress, int logging, string logPath, int logPeriod, string currencyCode, string ecrId)
        {
            _comCommunicatorGpe = null;
            GC.Collect();
            GC.WaitForPendingFinalizers();
            _comCommunicatorGpe = new ComCommunicatorGpe(comAddress, (Logging)logging, logPath, (LoggingPeriod)logPeriod, currencyCode, ecrId);
        }

        public CardTransResult DoPayment(double amount, string referenceNo)
        {
            try
            {
                // The double-to-decimal cast throws OverflowException for NaN, infinity or values
                // beyond decimal range, which lands in the catch as PosNotConnected.
                var tranResult = _comCommunicatorGpe.DoPayment((decimal)amount, referenceNo);

                _tranResultGpe = _tranformaceTranResult(tranResult, amount, CardTransactionType.Payment, referenceNo);

                return _tranResultGpe;
            }
            catch (Exception ex)
            {
                // _tranResultGpe is reset to the default struct with ResultCode OK (0), which this
                // line turns into PosNotConnected.
                _tranResultGpe = new CardTransResult();
                if (_tranResultGpe.ResultCode == CardTransResultCode.OK) _tranResultGpe.ResultCode = CardTransResultCode.PosNotConnected;
                _tranResultGpe.ResponseMessage += "Error DoPayment" + ex.Message;
               
                return _tranResultGpe;
            }
            finally
            {
                // The null-conditional call keeps the finally from throwing when no SetPosParams
                // call has run; the field still points at the disposed object afterwards.
                _comCommunicatorGpe?.Dispose();
                
            }
        }

        public CardTransResult DoCancellation(double amount, string authCode)
        {
            try
            {
                var tranResult = _comCommunicatorGpe.DoCancellation((decimal)amount, authCode);

                _tranResultGpe = _tranformaceTranResult(tranResult, amount, CardTransactionType.Cancellation, string.Empty);

                return _tranResultGpe;
            }
            catch (Exception ex)
            {
                _tranResultGpe = new CardTransResult();
                if (_tranResultGpe.ResultCode == CardTransResultCode.OK) _tranResultGpe.ResultCode = CardTransResultCode.PosNotConnected;
                // ResponseMessage starts as null in the fresh struct, and concatenating null with
                // a string yields just the string, so the message is the prefix plus the exception
                // text.
                _tranResultGpe.ResponseMessage += "Error DoCancellation" + ex.Message;
             
                return _tranResultGpe;
            }
            finally
            {
                _comCommunicatorGpe?.Dispose();
                
            }
        }

        public CardTransResult DoRefund(double amount)
        {
            try
            {
                var tranResult = _comCommunicatorGpe.DoRefund((decimal)amount);

                // Refund has no reference number, so string.Empty is passed and VariableSymbol
                // stays whatever the terminal returned.
                _tranResultGpe = _tranformaceTranResult(tranResult, amount, CardTransactionType.Refund, string.Empty);

                return _tranResultGpe;
            }
            catch (Exception ex)
            {
                _tranResultGpe = new CardTransResult();
                if (_tranResultGpe.ResultCode == CardTransResultCode.OK) _tranResultGpe.ResultCode = CardTransResultCode.PosNotConnected;
                _tranResultGpe.ResponseMessage += "Error DoRefund " + ex.Message;
                
                return _tranResultGpe;
            }
            finally
            {

                _comCommunicatorGpe?.Dispose();
                
            }
        }

        public void Dispose()
        {
            try
            {
                // Any exception is swallowed, including the NullReferenceException thrown when no
                // communicator was ever built.
                _comCommunicatorGpe.Dispose();
            }
            catch
            { }
        }

        public CardTransResult DoTotal()
        {
            try
            {
                var tranResult = _comCommunicatorGpe.DoTotal();

                // Totals pass null amount and type, so neither fallback in the mapping applies and
                // a zero amount or zero type from the terminal is kept.
                _tranResultGpe = _tranformaceTranResult(tranResult, null, null, string.Empty);

                return _tranResultGpe;
            }
            catch (Exception ex)
            {
                _tranResultGpe = new CardTransResult();
                if (_tranResultGpe.ResultCode == CardTransResultCode.OK) _tranResultGpe.ResultCode = CardTransResultCode.PosNotConnected;
                _tranResultGpe.ResponseMessage += "Error DoTotal" + ex.Message;
                return _tranResultGpe;
            }
            finally
            {

                _comCommunicatorGpe?.Dispose();
                
            }
        }

        /// <summary>
        /// Copies the communicator's result field by field into CardTransResult, converting
        /// decimals to double and the result code and type by numeric value. Caller inputs fill in
        /// only the amount, type and reference that the terminal left unset. RefuseReason is not
        /// set here and stays null.
        /// </summary>
        private CardTransResult _tranformaceTranResult(CardTransactionResult tranResultOrigin, double? amountInput, CardTransactionType? transactionTypeInput, string referenceNoInput)
        {
            CardTransResult result = new CardTransResult();

            result.AuthCode = tranResultOrigin.AuthCode;
            result.BatchId = tranResultOrigin.BatchId;
            result.CardExpirationInfo = tranResultOrigin.CardExpirationInfo;
            result.CardNumber = tranResultOrigin.CardNumber;
            result.CardType = tranResultOrigin.CardType;
            result.CashBackAmount = (Double)tranResultOrigin.CashBackAmount;
            result.Currency = tranResultOrigin.Currency;

            result.ResponseMessage = tranResultOrigin.ResponseMessage;
            result.ResultCode = (CardTransResultCode)tranResultOrigin.ResultCode;
            // A null nullable flag leaves the struct field at its default false.
            if (tranResultOrigin.SettlementRequiered.HasValue)
            {
                result.SettlementRequiered = tranResultOrigin.SettlementRequiered.Value;
            }
            if (tranResultOrigin.SignatureCheckRequiered.HasValue)
            {
                result.SignatureCheckRequiered = tranResultOrigin.SignatureCheckRequiered.Value;
            }
            result.SystemTraceNo = tranResultOrigin.SystemTraceNo;
            result.TerminalId = tranResultOrigin.TerminalId;
            result.Token = tranResultOrigin.Token;
            result.TransactionAmount = (Double)tranResultOrigin.TransactionAmount;
            // Example: the terminal reports 0 for a payment of 150.5, so the result carries 150.5;
            // a real 0.0 with no input amount stays 0.
            if (result.TransactionAmount == 0.0 && amountInput.HasValue)
            {
                result.TransactionAmount = amountInput.Value;
            }
            result.TransactionDateAndTime = tranResultOrigin.TransactionDateAndTime.ToString();
            result.TransactionType = (CardTransType)tranResultOrigin.TransactionType;
            // Zero means unset because CardTransType has no member with value 0; the
            // CardTransactionType input is converted by its numeric value.
            if ((Int32)result.TransactionType == 0 && transactionTypeInput.HasValue)
            {
                result.TransactionType = (CardTransType)transactionTypeInput.Value;
            }
            result.VariableSymbol = tranResultOrigin.VariableSymbol;
            // A null referenceNoInput also passes this test, leaving VariableSymbol null.
            if ((result.VariableSymbol == string.Empty || result.VariableSymbol == null) && referenceNoInput != string.Empty)
            {
                result.VariableSymbol = referenceNoInput;
            }

            return result;
        }

        /// <summary>
        /// The MarshalAs attributes fix the COM layout: strings as BSTR, amounts as 8-byte doubles,
        /// enums as 4-byte integers.
        /// </summary>
        [ComVisible(true)]
        public struct CardTransResult
        {
            [MarshalAs(UnmanagedType.BStr)]
            public String AuthCode;
            [MarshalAs(UnmanagedType.BStr)]
            public String BatchId;
            [MarshalAs(UnmanagedType.BStr)]
            public String CardExpirationInfo;
            [MarshalAs(UnmanagedType.BStr)]
            public String CardNumber;
            [MarshalAs(UnmanagedType.BStr)]
            public String CardType;
            [MarshalAs(UnmanagedType.R8)]
            public double CashBackAmount;
            [MarshalAs(UnmanagedType.BStr)]
            public String Currency;
            [MarshalAs(UnmanagedType.BStr)]
            public string RefuseReason;
            [MarshalAs(UnmanagedType.BStr)]
            public String ResponseMessage;
            [MarshalAs(UnmanagedType.I4)]
            public CardTransResultCode ResultCode;
            /// <summary>
            /// UnmanagedType.Bool marshals as a 4-byte Win32 BOOL, not as a one-byte or
            /// VARIANT_BOOL value.
            /// </summary>
            [MarshalAs(UnmanagedType.Bool)]
            public Boolean SettlementRequiered;
            [MarshalAs(UnmanagedType.Bool)]
            public Boolean SignatureCheckRequiered;
            [MarshalAs(UnmanagedType.BStr)]
            public String SystemTraceNo;
            [MarshalAs(UnmanagedType.BStr)]
            public String TerminalId;
            [MarshalAs(UnmanagedType.BStr)]
            public String Token;
            [MarshalAs(UnmanagedType.R8)]
            public double TransactionAmount;
            [MarshalAs(UnmanagedType.BStr)]
            public String TransactionDateAndTime;
            [MarshalAs(UnmanagedType.I4)]
            public CardTransType TransactionType;
            [MarshalAs(UnmanagedType.BStr)]
            public String VariableSymbol;

        }

        [ComVisible(true)]
        public enum CardTransResultCode
        {
            OK = 0,
            Refused = 1,
            NonProceeded = 2,
            WrongData = 3,
            /// <summary>
            /// The catch blocks of every operation use this code when they report an exception.
            /// </summary>
            PosNotConnected = 10
        }

        [ComVisible(true)]
        public enum CardTransType
        {
            Payment = 1,
            CashBack = 2,
            Preauthorisation = 3,
            Offline = 4,
            Refund = 5,
            QuasiCash = 6,
            Cancellation = 11
        }
    }
}
