#pragma warning disable 1591

namespace AttachManageLIB
{
    /// <summary>
    /// Members cross the interop boundary as their underlying int, so renumbering one changes what
    /// the other side reads; this enum covers 0 to 3.
    /// </summary>
    public enum calnonoBorderStyle
    {
        calnonoBorderNone = 0,
        
        calnonoBorderFlat = 1,
        
        calnonoBorder3D = 2,
        
        calnonoBorder3DThin = 3,
    }
    
    /// <summary>
    /// Values 0 to 2 travel as plain ints in the same way as the border styles.
    /// </summary>
    public enum calnonoViewType
    {
        calnonoViewLargeIcon = 0,
        
        calnonoViewSmallIcon = 1,
        
        calnonoViewReport = 2,
    }
    
    /// <summary>
    /// Received as cmdType by the BeforeFileCommand and BeforeFileOpened handlers, numbered 0 to 8
    /// with no gaps.
    /// </summary>
    public enum calnonoCommandId
    {
        calnonoCmdEdit = 0,
        
        calnonoCmdOpen = 1,
        
        calnonoCmdPrint = 2,
        
        calnonoCmdDelete = 3,
        
        calnonoCmdSave = 4,
        
        calnonoCmdSaveAll = 5,
        
        calnonoCmdRename = 6,
        
        calnonoCmdOpenFolder = 7,
        
        calnonoCmdViewProp = 8,
    }
    
    /// <summary>
    /// AttachFile is marked Optional in metadata and marshaled as a VARIANT, so its runtime type is
    /// whatever the VARIANT held. FilePathOrURL arrives as a BSTR converted to a .NET string.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_BeforeFileCommandEventHandler( [System.Runtime.InteropServices.In] calnonoCommandId cmdType,  [System.Runtime.InteropServices.In] bool IsServerFile,  [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePathOrURL,  [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object AttachFile);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_BeforeFileOpenedEventHandler([System.Runtime.InteropServices.In] calnonoCommandId cmdType, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object AttachFile);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_OnCustomMenuCommandEventHandler([System.Runtime.InteropServices.In] int menuIndex, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string menuCaption, [System.Runtime.InteropServices.In] int myMenuID);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_OnFileSelectededEventHandler([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object AttachFile);

    /// <summary>
    /// FileSize is a 32-bit int, so this signature cannot carry a size above int.MaxValue.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_BeforeFileAddedEventHandler([System.Runtime.InteropServices.In] bool IsServerFile, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePathOrURL, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In] int FileSize);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_OnLocalFileAddedEventHandler([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string AttachName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object AttachFile);

    /// <summary>
    /// SelectCount is typed object rather than int because it arrives as a VARIANT, so a handler
    /// converts it before using it as a number.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_OnSelectChangeEventHandler([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object SelectCount);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_OnStatusChangeEventHandler([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string StatusText, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object StatusCode);

    /// <summary>
    /// ErrorCode, like StatusCode above, is a VARIANT and needs converting before any numeric
    /// comparison, while RetData is a BSTR string.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDAttachManageEvents_AfterSaveToURLEventHandler([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string RetData, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ErrorCode);
}
#pragma warning restore 1591
