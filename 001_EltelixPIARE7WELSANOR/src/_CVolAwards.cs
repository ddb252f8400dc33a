/*
 * Exposes a COM collection of CVolAward objects. Add returns a new member, Count and IsMember
 * answer size and ID lookups, Item and Remove take an index or key sent as a VARIANT, and
 * GetEnumerator backs foreach.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	[Guid("196DC9CB-4B9C-11D4-80B5-00B0D0119B1C"), TypeLibType((short)4304), ComImport, DefaultMember("Item")]
	public interface _CVolAwards : System.Collections.IEnumerable
	{
		/// <summary>
		/// These restricted entries hold the first vtable positions. Reordering or dropping them
		/// would misroute Add and every later call.
		/// </summary>
		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743808)]
		void Missing7();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743809)]
		void Missing8();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743810)]
		void Missing9();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CVolAward Add();

		[DispId(1610809351), MethodImpl(MethodImplOptions.InternalCall)]
		int Count();

		[DispId(1610809353), MethodImpl(MethodImplOptions.InternalCall)]
		bool IsMember([In] int VolAwardID);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CVolAward Item([In] [MarshalAs(UnmanagedType.Struct)] object vIndex);

		/// <summary>
		/// DispId -4 is the standard new-enumerator ID. The custom marshaler wraps the IEnumVARIANT
		/// returned by the server as an IEnumerator, and TypeLibFunc 64 hides the member from
		/// browsers.
		/// </summary>
		[DispId(-4), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		System.Collections.IEnumerator GetEnumerator();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809357)]
		void Remove([In] [MarshalAs(UnmanagedType.Struct)] object vVolAwardOrKey);
	}
}
