/*
 * Binds a managed class to a COM coclass that takes a component category, alone or together with
 * one command coclass name, and hands back strings one at a time through Reset and Next. Every
 * member is extern and is forwarded to COM.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport]
    [Guid("CBE7E68A-8EFE-4454-AABC-4D071DA778FC")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class AddCommandsClass : IAddCommands, AddCommands
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddMultiCommands([In, MarshalAs(UnmanagedType.BStr)] string bsComponentCategory);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddCommand([In, MarshalAs(UnmanagedType.BStr)] string bsComponentCategory, [In, MarshalAs(UnmanagedType.BStr)] string bsCommandCoClass);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();

        /// <summary>
        /// The BSTR result is converted to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Next();
    }
}
#pragma warning restore 1591
