/*
 * Declares the managed proxy for a COM filter object that narrows records by date added, by first,
 * last and largest gift dates and amounts, by a general gift filter and by a system rating. Each
 * Apply method is an extern with no managed body, so the call and its arguments go straight to the
 * native object, which keeps any filter state. None returns a value. Most take a bbFilterOperators
 * value with one required and one optional operand, and the gift filters can hand back a gifts
 * filter object through a ref parameter.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// ComImport with this GUID makes creating the class ask COM for that CLSID.
    /// ClassInterfaceType.None means no class interface is generated for it.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("B55FD9AC-7E4C-47D2-BFD8-B438374973FC")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class CRecordsFilterClass : CRecordsFilter, _CRecordsFilter
    {

        /// <summary>
        /// vValue1 and vValue2 are marshaled as VARIANTs, so a DateTime passed here reaches COM as
        /// a VT_DATE. vValue2 is optional, and C# callers that omit it pass Type.Missing, which
        /// arrives as a missing-parameter VARIANT (VT_ERROR with DISP_E_PARAMNOTFOUND).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        public virtual extern void ApplyDateAddedFilter([System.Runtime.InteropServices.InAttribute()] bbFilterOperators lFilterOperator, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue2);
        
        /// <summary>
        /// The gift-date filters add oGiftsFilter, an optional IDispatch reference passed In and
        /// Out. The COM object may store a different object into it, so read the variable after the
        /// call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        public virtual extern void ApplyFirstGiftDateFilter([System.Runtime.InteropServices.InAttribute()] bbFilterOperators lFilterOperator, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue2, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object oGiftsFilter);
        
        /// <summary>
        /// This has the same shape as ApplyFirstGiftDateFilter; only the DISPID and the method run
        /// on the COM object differ.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        public virtual extern void ApplyLastGiftDateFilter([System.Runtime.InteropServices.InAttribute()] bbFilterOperators lFilterOperator, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue2, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object oGiftsFilter);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        public virtual extern void ApplyLargestGiftDateFilter([System.Runtime.InteropServices.InAttribute()] bbFilterOperators lFilterOperator, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue2, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object oGiftsFilter);

        /// <summary>
        /// curValue1 and curValue2 are marshaled as COM CURRENCY, a 64-bit integer scaled by
        /// 10,000, so amounts keep at most four decimal places and must fit that range. For
        /// example, 25.12345m is not carried exactly. curValue2 is optional with no stated default,
        /// so C# callers that omit it pass 0m.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        public virtual extern void ApplyFirstGiftAmountFilter([System.Runtime.InteropServices.InAttribute()] bbFilterOperators lFilterOperator, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal curValue1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal curValue2, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object oGiftsFilter);
        
        /// <summary>
        /// Marshaling and optional parameters here follow ApplyFirstGiftAmountFilter, including the
        /// four-decimal CURRENCY limit on both amounts.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        public virtual extern void ApplyLastGiftAmountFilter([System.Runtime.InteropServices.InAttribute()] bbFilterOperators lFilterOperator, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal curValue1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal curValue2, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object oGiftsFilter);

        /// <summary>
        /// This is the third amount filter, with the same CURRENCY handling and the same In and Out
        /// gifts filter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        public virtual extern void ApplyLargestGiftAmountFilter([System.Runtime.InteropServices.InAttribute()] bbFilterOperators lFilterOperator, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal curValue1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal curValue2, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object oGiftsFilter);
        
        /// <summary>
        /// ApplyGeneralGiftFilter takes no operator or values of its own, only the gifts filter
        /// object passed In and Out as IDispatch. As with the other gift filters, the caller's
        /// variable may hold a different object afterwards.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809371)]
        public virtual extern void ApplyGeneralGiftFilter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object oGiftsFilter);

        /// <summary>
        /// ApplySystemRatingFilter requires an operator, a category ID and both VARIANT values.
        /// lFilterIndex defaults to -1 when omitted. The DISPIDs in this class run consecutively
        /// from 1610809364 to 1610809372, one per Apply method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
        public virtual extern void ApplySystemRatingFilter([System.Runtime.InteropServices.InAttribute()] bbFilterOperators lFilterOperator, [System.Runtime.InteropServices.InAttribute()] int lCategoryID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue2, [System.Runtime.InteropServices.InAttribute()] int lFilterIndex = -1);
    }
}
