/*
 * Declares a hidden COM interface with one read-only flag, ForceJoinOrder, read through a getter
 * that forwards to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    [Guid("0564C6EF-861D-45C4-B199-884CF963E635")]
    [ComImport]
    [TypeLibType((short)4304)]
    public interface IBBSearchCriteriaDataEx
    {
        [DispId(1610809344)]
        bool ForceJoinOrder
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
    }
}
