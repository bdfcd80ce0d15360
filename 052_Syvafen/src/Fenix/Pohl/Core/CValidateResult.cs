/*
 * Holds one validation outcome, a Spol.enValidateResult plus message text, that defaults to Valid
 * with empty text; DatKlon returns a separate object carrying both values.
 */
using System;
using Syvafen.Fenix.Pohl.Core;

namespace Syvafen.Fenix.Pohl.Core
{
    public class CValidateResult
    {
        public const int conIdNeurceno = -1;

        public string Text { get; set; }

        public Spol.enValidateResult Result { get; set; }


        private void Inicializace()
        {
            Result = Spol.enValidateResult.Valid;
            Text = String.Empty;
        }

        public CValidateResult DatKlon()
        {
            return new CValidateResult()
            {
                Result = this.Result,
                Text = this.Text
            };
        }


        public CValidateResult()
        {
            this.Inicializace();
        }

        /// <summary>
        /// The finalizer resets the same two properties that the constructor sets.
        /// </summary>
        ~CValidateResult()
        {
            this.Inicializace();
        }
    }
}
