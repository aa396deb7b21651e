using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;

/// <summary>
/// A managed connection-point container holding one connection point, for the event interface
/// it is made with: Advise records the sink under a new cookie, Unadvise drops it.
/// </summary>
public class ManagedConnectionPoint : UCOMIConnectionPointContainer, UCOMIConnectionPoint
{
    private readonly Guid iid;
    private int lastCookie;
    public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();

    public ManagedConnectionPoint(Type eventInterface) { iid = eventInterface.GUID; }

    public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
    {
        if (riid != iid) throw new COMException("No connection point for " + riid, unchecked((int)0x80040200));
        ppCP = this;
    }

    public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++lastCookie; Sinks.Add(pdwCookie, pUnkSink); }

    public void Unadvise(int dwCookie) { if (!Sinks.Remove(dwCookie)) throw new ArgumentException("Unknown cookie " + dwCookie); }

    public void GetConnectionInterface(out Guid pIID) { pIID = iid; }

    public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC) { ppCPC = this; }

    public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }

    public void EnumConnections(out UCOMIEnumConnections ppEnum) { throw new NotSupportedException(); }
}
