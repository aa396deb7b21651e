/*
 * Declares a dispatch-only COM event interface, found by its Guid, whose members the COM side
 * calls through IDispatch by DispId, so each DispId must stay as declared for a call to reach the
 * matching method. Document, selection and signing objects arrive as IDispatch pointers wrapped in
 * object, texts as BSTR, and status or error codes as VARIANT. Members with a ref bool IsCancel
 * pass that flag both ways, so a handler can answer the caller. None of the methods has a body;
 * the types only describe the calls.
 */
namespace OfficeControlLIB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// InterfaceIsIDispatch gives no vtable layout, so only the DispIds and the argument lists
    /// matter to a caller. FHidden marks the type to be hidden from users in type browsers.
    /// </summary>
    [ComImport, Guid("C9BC4E02-4248-4A3C-8A49-63A7D317F404"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDOfficeCtlEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void OnFileCommand([In] calnonoFileCommandType Item, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void OnDocumentOpened([In, MarshalAs(UnmanagedType.BStr)] string File, [In, MarshalAs(UnmanagedType.IDispatch)] object Document);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void OnDocumentClosed();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void AfterPreviewClosed();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void OnStatusChange([In, MarshalAs(UnmanagedType.BStr)] string StatusText, [In, MarshalAs(UnmanagedType.Struct)] object StatusCode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void OnWebGetFinished([In, MarshalAs(UnmanagedType.BStr)] string RetData);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void OnWebExecuteFinished([In, MarshalAs(UnmanagedType.BStr)] string RetData);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        void OnCustomMenuCmd([In] int menuIndex, [In, MarshalAs(UnmanagedType.BStr)] string menuCaption, [In] int myMenuID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        void OnCustomFileMenuCmd([In] int menuIndex, [In, MarshalAs(UnmanagedType.BStr)] string menuCaption, [In] int myMenuID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        void AfterHandSignOrDraw([In] int DrawOrSign, [In] bool IsCanceled);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
        void AfterCheckSign();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        void OnSignSelect([In] bool IsValidSign, [In, MarshalAs(UnmanagedType.BStr)] string SignInfo);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        void OnSheetSelectionChange([In, MarshalAs(UnmanagedType.BStr)] string SheetName, [In] int row, [In] int col);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        void OnSheetBeforeDoubleClick([In, MarshalAs(UnmanagedType.BStr)] string SheetName, [In] int row, [In] int col, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        void OnSheetBeforeRightClick([In, MarshalAs(UnmanagedType.BStr)] string SheetName, [In] int row, [In] int col, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
        void OnWordWPSSelChange([In, MarshalAs(UnmanagedType.IDispatch)] object Selection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)]
        void OnSheetChange([In, MarshalAs(UnmanagedType.BStr)] string SheetName, [In] int row, [In] int col);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        void OnCustomMenuCmd2([In] int menuPos, [In] int subMenuPos, [In] int subsubMenuPos, [In, MarshalAs(UnmanagedType.BStr)] string menuCaption, [In] int myMenuID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
        void AfterOpenFromURL([In, MarshalAs(UnmanagedType.IDispatch)] object Document, [Optional, MarshalAs(UnmanagedType.Struct), In] object StatusCode);
        /// <summary>
        /// DispIds here mix decimal and hex literals; only the value counts. Read as numbers, they
        /// run 1 to 15, 0x10 = 16 to 0x13 = 19, then 20, 0x15 = 21 to 0x1d = 29, then 30, then 0x1f
        /// = 31 to 0x21 = 33, which is 1 to 33 with no gap.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        void BeforeOriginalMenuCommand([In, MarshalAs(UnmanagedType.BStr)] string menuTitle, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        void BeforeAddSign([In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        void OnDocActivated([In] bool IsActivated);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
        void OnPrintPrnFromURLEvent([In] int StatusCode, [In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.BStr)] string DocName, [In, MarshalAs(UnmanagedType.BStr)] string MoreInfo);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)]
        void OnWordBeforeRightClick([In, MarshalAs(UnmanagedType.IDispatch)] object Selection, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)]
        void OnPPTBeforeRightClick([In, MarshalAs(UnmanagedType.IDispatch)] object Selection, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)]
        void BeforeDocUploaded([In, MarshalAs(UnmanagedType.Struct)] object ControlFileData);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)]
        void OnBeforeDoSecSign([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, MarshalAs(UnmanagedType.BStr)] string SignSN, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)]
        void OnBeforeDoSecSignFromEkey([In, MarshalAs(UnmanagedType.BStr)] string username, [In, MarshalAs(UnmanagedType.BStr)] string SignName, [In, MarshalAs(UnmanagedType.BStr)] string SignUser, [In, MarshalAs(UnmanagedType.BStr)] string SignSN, [In, MarshalAs(UnmanagedType.BStr)] string EkeySN, [In, Out] ref bool IsCancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        void AfterPublishAsPDFToURL([In, MarshalAs(UnmanagedType.BStr)] string RetData, [In, MarshalAs(UnmanagedType.Struct)] object ErrorCode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        void OnPPTSlideShowBegin();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)]
        void OnPPTSlideShowEnd();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)]
        void OnPPTSlideShowNextSlide();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        void OnSecSignSetInfo([In, MarshalAs(UnmanagedType.BStr)] string username, [In] int signType, [In, MarshalAs(UnmanagedType.IDispatch)] object SecSignObject);
    }
}
