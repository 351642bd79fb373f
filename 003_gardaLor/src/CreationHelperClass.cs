/*
 * Binds a managed class to a COM coclass that creates an object from a ProgID string. The object
 * is returned marshaled as a plain IUnknown, so callers must cast it to the interface they need.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("0E5AB6A2-946C-4284-AA56-A592A42B49F1"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CreationHelperClass : ICreationHelper, CreationHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object CreateProgID([In, MarshalAs(UnmanagedType.BStr)] string bsProgID);
    }
}
#pragma warning restore 1591
