/*
 * Wraps a COM form that deals with organization constituents. Every member is extern with
 * InternalCall, so calls are forwarded to the COM object. Getter and setter pairs that share a
 * DispId are the get and put of one COM property. Init passes in the session context, and ShowForm
 * and CloseDown complete the form's methods. The add_/remove_ pairs subscribe managed delegates to
 * the events of the named source interface, and IObjectSafety reports and sets safety option bits.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	/// <summary>
	/// The source interface string is a null-terminated name followed by an extra null that ends
	/// the list. With ClassInterface set to None, members are reached only through the listed
	/// interfaces.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("Eltelix.PIA.RE7.WELSANOR.__COrgToOrgForm\0\0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("07CC4FB4-4D15-11D4-80B5-00B0D0119B1C")]
	public class COrgToOrgFormClass : _COrgToOrgForm, COrgToOrgForm, __COrgToOrgForm_Event, IObjectSafety
	{
		/// <summary>
		/// These three members are restricted, so late-bound clients do not see them. PreserveSig
		/// together with void means a failing result from COM raises no exception.
		/// </summary>
		[DispId(0x60020000)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Missing7();

		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(0x60020001)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Missing8();

		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(0x60020002)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Missing9();

		/// <summary>
		/// Returned as an IDispatch reference typed object, so callers use late binding or cast it
		/// to an interface they know.
		/// </summary>
		[SpecialName]
		[DispId(0x68030005)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object get_ConstitOrganizationObjects();

		/// <summary>
		/// The collection is passed by reference with In and Out, so the caller's variable shows
		/// whatever the COM side leaves in it.
		/// </summary>
		[SpecialName]
		[DispId(0x68030005)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_ConstitOrganizationObjects([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object __MIDL_2680);

		[DispId(0x68030002)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_MoveServer([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBMoveServer __MIDL_2687);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x68030002)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IBBMoveServer get_MoveServer();

		/// <summary>
		/// C# callers may leave out the optional oFormToCenterOn, and Type.Missing is sent in its
		/// place. If bReadOnly is left out, false is sent.
		/// </summary>
		[DispId(0x60030008)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Init([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBSessionContext oSC, [In][Out][Optional][MarshalAs(UnmanagedType.IDispatch)] ref object oFormToCenterOn, [In] bool bReadOnly = false);

		[DispId(0x60030009)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowForm();

		[DispId(0x6003000A)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CloseDown();

		/// <summary>
		/// Both option values are bitmasks of safety flags for the interface that riid names.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInterfaceSafetyOptions([In] int riid, [In] ref int pdwSupportedOptions, [In] ref int pdwEnabledOptions);

		/// <summary>
		/// Following IObjectSafety, a bit changes only where dwOptionsSetMask has it set, and it
		/// takes the matching bit of dwEnabledOptions. Mask 0b10 with enabled 0b00 clears bit 1 and
		/// leaves all other bits untouched.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetInterfaceSafetyOptions([In] int riid, [In] int dwOptionsSetMask, [In] int dwEnabledOptions);

		/// <summary>
		/// The __COrgToOrgForm_Event accessors; the runtime hands them to __COrgToOrgForm_EventProvider.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_AddCreatedConstituent([In] __COrgToOrgForm_AddCreatedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_AddCreatedConstituent([In] __COrgToOrgForm_AddCreatedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_RemoveCreatedConstituent([In] __COrgToOrgForm_RemoveCreatedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_RemoveCreatedConstituent([In] __COrgToOrgForm_RemoveCreatedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_AddDeletedConstituent([In] __COrgToOrgForm_AddDeletedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_AddDeletedConstituent([In] __COrgToOrgForm_AddDeletedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_RemoveDeletedConstituent([In] __COrgToOrgForm_RemoveDeletedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_RemoveDeletedConstituent([In] __COrgToOrgForm_RemoveDeletedConstituentEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void add_RelationFormSaved([In] __COrgToOrgForm_RelationFormSavedEventHandler handler);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void remove_RelationFormSaved([In] __COrgToOrgForm_RelationFormSavedEventHandler handler);
	}
}
