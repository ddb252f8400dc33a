/*
 * Wraps a COM form object for managed callers. Every method is extern with InternalCall, so each
 * call goes to the underlying COM object and no managed body runs. Each get_/set_ pair that shares
 * a DispId is one COM property, seen from the COM side as its get and put. The form receives its
 * session context through Init and also has ShowForm and CloseDown. The add_/remove_ pairs attach
 * managed handlers to the events of the source interface named in ComSourceInterfaces, and
 * IObjectSafety exposes its safety option bitmasks.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	/// <summary>
	/// ComSourceInterfaces takes a list of source interface names, each ended by a null character,
	/// with a second null closing the list; here it holds one interface. Because ClassInterface is
	/// None, no class interface is generated, so callers reach members only through the implemented
	/// interfaces.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("Eltelix.PIA.RE7.WELSANOR.__COrgToIndForm\0\0")]
	[Guid("07CC4FB1-4D15-11D4-80B5-00B0D0119B1C")]
	[ComImport]
	public class COrgToIndFormClass : _COrgToIndForm, COrgToIndForm, __COrgToIndForm_Event, IObjectSafety
	{
		/// <summary>
		/// Missing7 to Missing9 are restricted, which hides them from late-bound clients. With
		/// PreserveSig and a void return, any failure code from the COM side is dropped and no
		/// exception is thrown.
		/// </summary>
		[DispId(0x60020000)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Missing7();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(0x60020001)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		public virtual extern void Missing8();

		[DispId(0x60020002)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		public virtual extern void Missing9();

		/// <summary>
		/// This getter and set_AddrSalProvider share DispId 0x68030007, so COM treats them as one
		/// property.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x68030007)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[SpecialName]
		public virtual extern IBBAddrSalProvider get_AddrSalProvider();

		/// <summary>
		/// The value is passed by reference with In and Out, so if the COM object changes it, the
		/// caller's variable sees the change after the call.
		/// </summary>
		[DispId(0x68030007)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_AddrSalProvider([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBAddrSalProvider __MIDL_2609);

		/// <summary>
		/// The result is marshaled as IDispatch and returned as a plain object, so callers bind to
		/// it late or cast it to a known interface.
		/// </summary>
		[DispId(0x68030006)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object get_ConstitIndividualObjects();

		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x68030006)]
		public virtual extern void set_ConstitIndividualObjects([In][MarshalAs(UnmanagedType.IDispatch)][Out] ref object __MIDL_2611);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x68030003)]
		[SpecialName]
		public virtual extern void set_MoveServer([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBMoveServer __MIDL_2618);

		[SpecialName]
		[DispId(0x68030003)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IBBMoveServer get_MoveServer();

		/// <summary>
		/// oFormToCenterOn is an optional ref parameter on a COM import, so C# callers may leave it
		/// out and the compiler passes Type.Missing, which COM sees as a missing argument. If
		/// bReadOnly is left out, false is sent.
		/// </summary>
		[DispId(0x6003000A)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Init([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBSessionContext oSC, [Optional][In][MarshalAs(UnmanagedType.IDispatch)][Out] ref object oFormToCenterOn, [In] bool bReadOnly = false);

		[DispId(0x6003000B)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowForm();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6003000C)]
		public virtual extern void CloseDown();

		/// <summary>
		/// The supported and enabled values are flag bitmasks for the interface that riid names.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInterfaceSafetyOptions([In] int riid, [In] ref int pdwSupportedOptions, [In] ref int pdwEnabledOptions);

		/// <summary>
		/// Per IObjectSafety, only the bits set in dwOptionsSetMask change, each taking its value
		/// from dwEnabledOptions. For example, mask 0b11 with enabled 0b01 turns bit 0 on, turns
		/// bit 1 off and leaves all other bits as they were.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetInterfaceSafetyOptions([In] int riid, [In] int dwOptionsSetMask, [In] int dwEnabledOptions);

		/// <summary>
		/// The __COrgToIndForm_Event accessors; the runtime hands them to __COrgToIndForm_EventProvider.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_AddCreatedConstituent([In] __COrgToIndForm_AddCreatedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_AddCreatedConstituent([In] __COrgToIndForm_AddCreatedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_RemoveCreatedConstituent([In] __COrgToIndForm_RemoveCreatedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_RemoveCreatedConstituent([In] __COrgToIndForm_RemoveCreatedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_AddDeletedConstituent([In] __COrgToIndForm_AddDeletedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_AddDeletedConstituent([In] __COrgToIndForm_AddDeletedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_RemoveDeletedConstituent([In] __COrgToIndForm_RemoveDeletedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_RemoveDeletedConstituent([In] __COrgToIndForm_RemoveDeletedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_RelationFormSaved([In] __COrgToIndForm_RelationFormSavedEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_RelationFormSaved([In] __COrgToIndForm_RelationFormSavedEventHandler handler);
	}
}
