/*
 * Exposes a COM collection of CVolAvailabilityItem objects to .NET, and every call goes to the COM
 * object behind the interface pointer. Add creates a member, Count and IsMember report the size
 * and membership by ID, Item fetches one member, Remove drops one, and GetEnumerator lets foreach
 * walk them all.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	[Guid("196DC9F1-4B9C-11D4-80B5-00B0D0119B1C"), TypeLibType((short)4304), ComImport, DefaultMember("Item")]
	public interface _CVolAvailabilityItems : System.Collections.IEnumerable
	{
		/// <summary>
		/// The runtime maps methods to vtable slots in declaration order, so these three restricted
		/// entries keep Add at its native offset. With PreserveSig and a void return, any HRESULT
		/// they give is dropped.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743808)]
		void Missing7();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743809), TypeLibFunc((short)1)]
		void Missing8();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743810)]
		void Missing9();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CVolAvailabilityItem Add();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809351)]
		int Count();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809353)]
		bool IsMember([In] int VolAvailabilityItemID);

		/// <summary>
		/// DispId 0 makes Item the default member, matching DefaultMember above. vIndex is sent as
		/// a VARIANT typed by the boxed value, so an int becomes VT_I4 and a string becomes
		/// VT_BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CVolAvailabilityItem Item([In] [MarshalAs(UnmanagedType.Struct)] object vIndex);

		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64), DispId(-4)]
		System.Collections.IEnumerator GetEnumerator();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809357)]
		void Remove([In] [MarshalAs(UnmanagedType.Struct)] object vVolAvailabilityItemOrKey);
	}
}
