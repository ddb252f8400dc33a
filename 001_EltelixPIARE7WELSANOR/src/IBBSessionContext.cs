using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// The host's session. The shell interfaces (Eltelix.PIA.RE7.BBInterfaces) use this same type.
    /// </summary>
    [ComImport, Guid("B4F2A1E0-7C3D-4E5A-9B61-2D8C0F3A5E17"), TypeLibType((short)4288)]
    public interface IBBSessionContext
    {
    }
}
