/*
 * Exposes a COM collection of CVolChecklistItem objects. New members come from Add, and Count and
 * IsMember report the size and ID membership. Item and Remove take an index or key packed in a
 * VARIANT, and GetEnumerator lets foreach step through the members.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	[DefaultMember("Item"), Guid("196DC9EB-4B9C-11D4-80B5-00B0D0119B1C"), ComImport, TypeLibType((short)4304)]
	public interface _CVolChecklistItems : System.Collections.IEnumerable
	{
		/// <summary>
		/// These restricted slots sit before Add in the vtable. Dropping or moving one would make
		/// Add and later members call the wrong native function.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743808)]
		void Missing7();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743809)]
		void Missing8();

		[DispId(1610743810), TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing9();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CVolChecklistItem Add();

		[DispId(1610809351), MethodImpl(MethodImplOptions.InternalCall)]
		int Count();

		[DispId(1610809353), MethodImpl(MethodImplOptions.InternalCall)]
		bool IsMember([In] int VolChecklistItemID);

		[DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CVolChecklistItem Item([In] [MarshalAs(UnmanagedType.Struct)] object vIndex);

		[DispId(-4), TypeLibFunc((short)64), MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		System.Collections.IEnumerator GetEnumerator();

		/// <summary>
		/// Remove takes either an item or a key as a VARIANT. A COM object passed here travels as
		/// VT_DISPATCH when it supports IDispatch, otherwise as VT_UNKNOWN.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809357)]
		void Remove([In] [MarshalAs(UnmanagedType.Struct)] object vVolChecklistItemOrKey);
	}
}
