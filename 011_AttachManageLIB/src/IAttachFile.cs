/*
 * Represents one entry in the native control's file list as seen from .NET. Its location and size
 * can only be read, its per-file permission flags can be read and set, and it has integer-indexed
 * custom string slots. Instances come back from AddServerFile and GetFile.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AttachManageLIB
{
    /// <summary>
    /// The interface is dual, so calls bind to vtable slots in declaration order. Reordering or
    /// inserting members would make calls land on the wrong native function.
    /// </summary>
    [ComImport, Guid("1370D83A-846B-41A4-96EF-DEB01EF20D88"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IAttachFile
    {
        [DispId(0x10001)]
        bool IsServerFile { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10001)] get; }
        [DispId(0x10002)]
        string FileURL { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10002)][return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x10003)]
        string FilePath { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10003)][return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x10004)]
        string FileName { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10004)][return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// FileSize is unsigned 32-bit, so the largest size it can report is 4,294,967,295.
        /// </summary>
        [DispId(0x10005)]
        uint FileSize { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10005)] get; }
        [DispId(0x10006)]
        bool IsAllowEdit { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10006)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10006)][param: In] set; }
        /// <summary>
        /// SetCustomData and GetCustomData share an int slot index. The managed declaration checks
        /// no range, so an invalid index is left to the native code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10007)]
        void SetCustomData([In] int index, [In, MarshalAs(UnmanagedType.BStr)] string bstr);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10008)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCustomData([In] int index);
        /// <summary>
        /// SortOrder has a getter only, so managed code cannot reposition an entry by assigning it.
        /// </summary>
        [DispId(0x10009)]
        int SortOrder { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10009)] get; }
        [DispId(0x1000a)]
        bool IsAllowOpen { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000a)][param: In] set; }
        [DispId(0x1000b)]
        bool IsAllowDelete { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000b)][param: In] set; }
        [DispId(0x1000c)]
        bool IsAllowSaveAs { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000c)][param: In] set; }
        [DispId(0x1000d)]
        bool IsAllowPrint { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000d)][param: In] set; }
        [DispId(0x1000e)]
        bool IsAllowOpenFolder { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000e)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000e)][param: In] set; }
        [DispId(0x1000f)]
        bool IsAllowViewProperty { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1000f)][param: In] set; }
    }
}
