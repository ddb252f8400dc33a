/*
 * Gives .NET code the CanBeSaved check of a COM CVolAward object. Fifteen restricted entries,
 * Missing7 through Missing21, fill the leading vtable slots so that CanBeSaved is reached at the
 * right native offset. The caller passes variables for the reason and the message by reference,
 * and reads back whatever the server writes into them next to the bool result.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	/// <summary>
	/// Flags 4304 mark the interface as dual, hidden, non-extensible and dispatchable, so the same
	/// object also answers late-bound IDispatch calls.
	/// </summary>
	[Guid("196DC9C8-4B9C-11D4-80B5-00B0D0119B1C"), TypeLibType((short)4304), ComImport]
	public interface _CVolAward
	{
		/// <summary>
		/// Each restricted entry must keep its place because slots follow declaration order.
		/// Removing or reordering any of them would shift CanBeSaved onto the wrong native
		/// function.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743808)]
		void Missing7();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743809)]
		void Missing8();

		[TypeLibFunc((short)1), DispId(1610743810), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing9();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743811)]
		void Missing10();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743812)]
		void Missing11();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743813)]
		void Missing12();

		[TypeLibFunc((short)1), DispId(1610743814), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing13();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743815), TypeLibFunc((short)1)]
		void Missing14();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743816)]
		void Missing15();

		[TypeLibFunc((short)1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743817)]
		void Missing16();

		[TypeLibFunc((short)1), DispId(1610743818), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing17();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743819)]
		void Missing18();

		[TypeLibFunc((short)1), DispId(1610743820), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Missing19();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743821)]
		void Missing20();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1610743822), TypeLibFunc((short)1)]
		void Missing21();

		/// <summary>
		/// Without PreserveSig, a failing HRESULT surfaces as a COMException and the bool is the
		/// native return value. Both parameters are optional and in-out, and the message crosses as
		/// a BSTR, so a string passed in reaches the server and may be replaced.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809411)]
		bool CanBeSaved([In] [Out] [Optional] ref bbCantSaveReasons lDeniedReason, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] [Out] ref string sDeniedMsg);
	}
}
