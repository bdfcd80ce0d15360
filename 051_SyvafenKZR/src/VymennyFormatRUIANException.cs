/*
 * Internal exception derived from JadroException whose constructors hand their arguments to a base
 * constructor.
 */
using Syvafen.Core.Exceptions;
using System;

namespace Syvafen.KZR
{
	internal class VymennyFormatRUIANException : JadroException
	{
		public VymennyFormatRUIANException(string Zprava, Exception InnerEx) : base(Zprava, InnerEx)
		{
		}

		/// <summary>
		/// Passes an empty string as the message, so only the inner exception is supplied.
		/// </summary>
		public VymennyFormatRUIANException(Exception InnerEx) : base("", InnerEx)
		{
		}

		public VymennyFormatRUIANException(string Zprava) : base(Zprava)
		{
		}
	}
}
