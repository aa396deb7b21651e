/*
 * Binds .NET code to a dual COM interface, found by its Guid, with three members reached through
 * COM by DispId: two void commands and a read-only string property.
 */
namespace OfficeControlLIB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("C9BC4E03-4248-4A3C-8A49-63A7D317F404"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IControlFileData
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10001)]
        void SaveAsLocalTempFile();

        [DispId(0x10002)]
        string LocalTempFileName { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10002)] [return: MarshalAs(UnmanagedType.BStr)]
        get; }

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10003)]
        void ClearLocalTempFile();
    }
}
