/*
 * Declares the COM interface of CVolChecklistItem, which here holds only twelve restricted,
 * parameterless entries. They are declared in order so the managed vtable layout matches the
 * server's.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	/// <summary>
	/// TypeLibType 4304 marks the interface as dual, hidden, non-extensible and dispatchable. The
	/// Guid is the interface ID the runtime requests through QueryInterface.
	/// </summary>
	[Guid("196DC9E7-4B9C-11D4-80B5-00B0D0119B1C"), TypeLibType((short)4304), ComImport]
	public interface _CVolChecklistItem
	{
		/// <summary>
		/// PreserveSig with a void return means the HRESULT from any of these calls is discarded,
		/// so a failure raises no exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743808)]
		void Missing7();

		[DispId(1610743809), TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing8();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743810)]
		void Missing9();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743811), TypeLibFunc((short)1)]
		void Missing10();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743812)]
		void Missing11();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743813)]
		void Missing12();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743814)]
		void Missing13();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743815)]
		void Missing14();

		/// <summary>
		/// Slots run from Missing7 upward in declaration order. Inserting a member anywhere in the
		/// list shifts every entry after it.
		/// </summary>
		[DispId(1610743816), TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing15();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743817)]
		void Missing16();

		[DispId(1610743818), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1)]
		void Missing17();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743819), TypeLibFunc((short)1)]
		void Missing18();
	}
}
