/*
 * Binds a managed class to a COM coclass that steps through component categories, forwarding every
 * call to COM. Reset forwards directly, Next returns a string while passing a name out, and NextID
 * returns a Guid by value with the same out name.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("BC9FEE49-DD4C-420B-B142-9AFDAE517FB2")]
    public class ComponentCategoryEnumClass : IComponentCategoryEnum, ComponentCategoryEnum
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Next([MarshalAs(UnmanagedType.BStr)] out string Name);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern Guid NextID([MarshalAs(UnmanagedType.BStr)] out string Name);
    }
}
#pragma warning restore 1591
