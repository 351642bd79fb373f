/*
 * Binds a managed class to a COM coclass that answers questions about command-line switches.
 * SpecialName marks both members as property getters that take the switch flag as a BSTR: one
 * returns the switch's argument string, and the other reports whether the switch is present.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("7761C39B-0803-48DC-8830-AEA3595FCF45"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CommandLineHelperClass : ICommandLineHelper, CommandLineHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ArgumentBySwitch([In, MarshalAs(UnmanagedType.BStr)] string switchFlag);

        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern bool get_SwitchPresent([In, MarshalAs(UnmanagedType.BStr)] string switchFlag);
    }
}
#pragma warning restore 1591
