/*
 * Binds a managed class to a COM coclass that hands out SystemUI ICommand objects one at a time.
 * Reset and Next forward to COM through InternalCall; Next returns each command as a COM interface
 * and passes its ID back through the out string.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("C1C936FE-7FBA-484C-AE17-FCB8E10D588A"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CommandEnumClass : ICommandEnum, CommandEnum
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.SystemUI.ICommand Next([MarshalAs(UnmanagedType.BStr)] out string bsID);
    }
}
#pragma warning restore 1591
