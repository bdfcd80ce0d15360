/*
 * Declares a COM interface, identified by its GUID, through which .NET code calls a COM object's
 * methods by dispatch id. SQL text goes in as BSTR strings, and query results come back in a
 * SAFEARRAY of VARIANTs.
 */
using System;

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Interop.FenOdbcForNet
{
	[ComImport]
	[Guid("1162E7F4-03D2-4800-AFC9-5FC890FD74A4")]
	public interface _CFenOdbcForNet
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809350)]
		void SpustitSqlPrikaz([In][MarshalAs(UnmanagedType.BStr)] string sSql);

		/// <summary>
		/// The result array is passed by reference both in and out, so the callee may hand back a
		/// different array. The optional third argument is marshaled as a VARIANT with a default of
		/// 1000, and the last parameter defaults to 500.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809351)]
		int SpustitSqlDotaz([In][MarshalAs(UnmanagedType.BStr)] string sSql, [In][Out][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref Array PoleVysledku, [In][Optional][DefaultParameterValue((short)1000)][MarshalAs(UnmanagedType.Struct)] object PoKolikaZaznamechZvetsovatPoleVysledku, [In] short DelkaBufferuProJedenUdaj = 500);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809352)]
		void TransBegin();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809354)]
		void TransCommit();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809356)]
		void TransRollback();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809360)]
		bool DatHodnotuGlobalniPromenne_g_trans();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809361)]
		int DatPocetTransBegin_Minus_PocetTransCommit();
	}
}
