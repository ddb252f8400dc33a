/*
 * Gives .NET access to the CanBeSaved check of a COM CVolCourse object. Fifteen restricted
 * entries, Missing7 through Missing21, occupy the leading vtable slots so that CanBeSaved lands at
 * its native offset. A caller passes a bbCantSaveReasons variable and a string variable by
 * reference, and reads back what the server writes into them alongside the bool result.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	/// <summary>
	/// The Guid identifies this interface to QueryInterface. Flags 4304 make it dual, hidden,
	/// non-extensible and dispatchable.
	/// </summary>
	[Guid("196DC9D2-4B9C-11D4-80B5-00B0D0119B1C"), TypeLibType((short)4304), ComImport]
	public interface _CVolCourse
	{
		/// <summary>
		/// Because slots follow declaration order, adding, removing or reordering these entries
		/// shifts CanBeSaved and breaks the call. PreserveSig with a void return drops their
		/// HRESULT.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743808), TypeLibFunc((short)1)]
		void Missing7();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743809), TypeLibFunc((short)1)]
		void Missing8();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743810), TypeLibFunc((short)1)]
		void Missing9();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743811), TypeLibFunc((short)1)]
		void Missing10();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743812)]
		void Missing11();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743813), TypeLibFunc((short)1)]
		void Missing12();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743814)]
		void Missing13();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743815), TypeLibFunc((short)1)]
		void Missing14();

		[TypeLibFunc((short)1), DispId(1610743816), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing15();

		[TypeLibFunc((short)1), DispId(1610743817), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing16();

		[TypeLibFunc((short)1), DispId(1610743818), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing17();

		[TypeLibFunc((short)1), DispId(1610743819), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing18();

		[TypeLibFunc((short)1), DispId(1610743820), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing19();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743821), TypeLibFunc((short)1)]
		void Missing20();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743822), TypeLibFunc((short)1)]
		void Missing21();

		/// <summary>
		/// Late-bound callers reach this method by its DispId, while vtable callers rely on its
		/// slot after the fifteen restricted entries. A failing HRESULT throws a COMException, and
		/// sDeniedMsg crosses as a BSTR in both directions.
		/// </summary>
		[DispId(1610809412), MethodImpl(MethodImplOptions.InternalCall)]
		bool CanBeSaved([In] [Out] [Optional] ref bbCantSaveReasons lDeniedReason, [In] [Optional] [Out] [MarshalAs(UnmanagedType.BStr)] ref string sDeniedMsg);
	}
}
