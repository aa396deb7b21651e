#pragma warning disable 1591

namespace AttachManageLIB
{
    public enum calnonoBorderStyle
    {
        calnonoBorderNone = 0,
        
        calnonoBorderFlat = 1,
        
        calnonoBorder3D = 2,
        
        calnonoBorder3DThin = 3,
    }
    
    public enum calnonoViewType
    {
        calnonoViewLargeIcon = 0,
        
        calnonoViewSmallIcon = 1,
        
        calnonoViewReport = 2,
    }
    
    /// <summary>
    /// Values are the component's own command codes; keep each number unchanged, since callers and
    /// events pass them as raw integers.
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
    /// Signature mirrors the component's BeforeFileCommand event and must stay matched to it;
    /// changing parameter types, order or marshaling breaks the COM event sink.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((short)16)]
    public delegate void IDAttachManageEvents_BeforeFileCommandEventHandler( [System.Runtime.InteropServices.In] calnonoCommandId cmdType,  [System.Runtime.InteropServices.In] bool IsServerFile,  [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePathOrURL,  [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object AttachFile);
}
#pragma warning restore 1591
