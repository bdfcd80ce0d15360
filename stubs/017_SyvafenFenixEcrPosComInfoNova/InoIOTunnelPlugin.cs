// STAND-IN for the card-terminal vendor's SDK (Infonova.InoIOTunnelPlugin), which can't be had here.
// A plain device stand-in: it holds the settings it is given and talks to no terminal. A payment, refund
// or cancellation is refused (result code 1, as a declined card) unless a test's own call has set
// Approves; a day total and the readiness check answer as a terminal would. Results carry only the
// result code, the configured currency and the time; a communicator that has been disposed refuses
// further calls like a closed port. Only the members
// that 017_SyvafenFenixEcrPosComInfoNova calls are here.
using System;
using System.IO;

namespace Infonova.InoIOTunnelPlugin
{
    public enum Logging { Off = 0, On = 1 }

    public enum LoggingPeriod { Day = 0, WorkingDay = 1, Hour = 2 }

    public enum CardTransactionType { Payment = 1, Refund = 5, Cancellation = 11 }

    public class InoIOTimeOutException : Exception
    {
        public InoIOTimeOutException(string message, Exception innerException) : base(message, innerException) { }
    }

    public class CardTransactionResult
    {
        public string AuthCode { get; set; }
        public string BatchId { get; set; }
        public string CardExpirationInfo { get; set; }
        public string CardNumber { get; set; }
        public string CardType { get; set; }
        public decimal CashBackAmount { get; set; }
        public string Currency { get; set; }
        public string RefuseReason { get; set; }
        public string ResponseMessage { get; set; }
        public int ResultCode { get; set; }
        public bool? SettlementRequiered { get; set; }
        public bool? SignatureCheckRequiered { get; set; }
        public string SystemTraceNo { get; set; }
        public string TerminalId { get; set; }
        public string Token { get; set; }
        public decimal TransactionAmount { get; set; }
        public DateTime TransactionDateAndTime { get; set; }
        public CardTransactionType TransactionType { get; set; }
        public string VariableSymbol { get; set; }
        public short OriginalCsobResponseCode { get; set; }
    }

    public abstract class CardTerminalComCommunicatorBase : IDisposable
    {
        // The port handles of the real SDK; the stand-in opens no port, so they stay null.
        protected Stream _wcSend;
        protected Stream _wcReceive;
        private readonly string _currencyCode;
        private bool _disposed;

        protected CardTerminalComCommunicatorBase(string comAddress) : this(comAddress, Logging.Off, null, LoggingPeriod.Day) { }

        protected CardTerminalComCommunicatorBase(string comAddress, Logging logging, string logPath, LoggingPeriod logPeriod)
            : this(comAddress, logging, logPath, logPeriod, null, null) { }

        protected CardTerminalComCommunicatorBase(string comAddress, Logging logging, string logPath, LoggingPeriod logPeriod, string currencyCode, string ecrId)
        {
            _currencyCode = currencyCode;
        }

        /// <summary>Set only by a test's own call: whether card transactions are approved.</summary>
        public static bool Approves { get; set; }

        public CardTransactionResult DoPayment(decimal amount, string referenceNo) => Transaction();

        public CardTransactionResult DoCancellation(decimal amount, string authCode) => Transaction();

        public CardTransactionResult DoRefund(decimal amount) => Transaction();

        public CardTransactionResult DoTotal() => Approve();

        public void CheckTerminalReady() => Approve();

        public void Dispose() => _disposed = true;

        private CardTransactionResult Transaction()
        {
            CardTransactionResult result = Approve();
            if (!Approves)
            {
                result.ResultCode = 1;
            }
            return result;
        }

        private CardTransactionResult Approve()
        {
            if (_disposed)
            {
                throw new ObjectDisposedException(GetType().Name);
            }
            return new CardTransactionResult { Currency = _currencyCode, TransactionDateAndTime = DateTime.Now };
        }
    }

    public class CsobTerminalComCommunicator : CardTerminalComCommunicatorBase
    {
        public CsobTerminalComCommunicator(string comAddress) : base(comAddress) { }

        public CsobTerminalComCommunicator(string comAddress, Logging logging, string logPath, LoggingPeriod logPeriod)
            : base(comAddress, logging, logPath, logPeriod) { }

        public CsobTerminalComCommunicator(string comAddress, Logging logging, string logPath, LoggingPeriod logPeriod, string currencyCode, string ecrId)
            : base(comAddress, logging, logPath, logPeriod, currencyCode, ecrId) { }
    }

    public class KbIngenicoComCommunicator : CardTerminalComCommunicatorBase
    {
        public KbIngenicoComCommunicator(string comAddress) : base(comAddress) { }

        public KbIngenicoComCommunicator(string comAddress, Logging logging, string logPath, LoggingPeriod logPeriod)
            : base(comAddress, logging, logPath, logPeriod) { }

        public KbIngenicoComCommunicator(string comAddress, Logging logging, string logPath, LoggingPeriod logPeriod, string currencyCode, string ecrId)
            : base(comAddress, logging, logPath, logPeriod, currencyCode, ecrId) { }
    }
}
