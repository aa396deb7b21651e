/*
 * Bridges COM connection-point events from a control to .NET event handlers for six events:
 * FlipChanged, RotateChanged, PageChanged, ExtentsChanged, HelpString and StatusChanged. The first
 * handler added calls Init, which looks up the connection point for the _DAvCompareXEvents
 * interface on the container passed to the constructor. Each added handler gets its own sink
 * helper, advised on that point, whose returned cookie is kept so remove can later unadvise it.
 * Removing the last helper, or calling Dispose, releases the connection point and clears the list,
 * and a later add starts the cycle again. All accessors lock on this object because they share the
 * list and the connection point.
 */
namespace AVCOMPAREXLib
{
    /// <summary>
    /// Implements the _DAvCompareXEvents_Event interface, so .NET callers subscribe with ordinary
    /// += and -= while the add and remove accessors handle COM Advise and Unadvise.
    /// </summary>
    internal sealed class _DAvCompareXEvents_EventProvider : _DAvCompareXEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Set once in the constructor and kept for the object's lifetime, so Init can find the
        /// connection point again after a full teardown.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per subscription, across all six events; it is null until the
        /// first add and after the last remove or Dispose.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Set and cleared together with the helper list: Init sets both, and teardown nulls both.
        /// A null value here is what makes the next add call Init.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Called lazily from each add accessor while the lock is held, only when no connection
        /// point is held, so nothing is connected until a handler is actually added.
        /// </summary>
        private void Init()
        {
            // The connection point is keyed by the GUID of the event interface, taken from the
            // managed interface type's GUID attribute.
            System.Guid eventInterfaceId = typeof(_DAvCompareXEvents).GUID;
            // The Guid is passed by reference as the COM signature requires. If the container has
            // no such connection point, the call fails and the add that triggered Init fails with
            // it.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out m_ConnectionPoint);
            // A fresh list on every Init, since teardown sets the old one to null.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each of the six events follows the same pattern; only the delegate field on the sink
        /// helper differs.
        /// </summary>
        public event _DAvCompareXEvents_FlipChangedEventHandler FlipChanged
        {
            add
            {
                // Locks on this instance so add, remove and Dispose on any of the six events never
                // change the shared list or connection point at the same time; the finally block
                // always releases the lock.
                System.Threading.Monitor.Enter(this);
                try {
                    // A null connection point means this is the first subscription, or the first
                    // since the last one was removed.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // A new helper is made on every add, even for a delegate already added, so
                    // adding the same handler twice gives two separate COM subscriptions.
                    _DAvCompareXEvents_SinkHelper helper = new _DAvCompareXEvents_SinkHelper();
                    // Advise registers the helper with the event source and returns a cookie,
                    // which is written straight into the helper's field and later used by
                    // Unadvise.
                    m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                    // The delegate is stored after Advise; if Advise throws, the helper is neither
                    // given a delegate nor added to the list.
                    helper.m_FlipChangedDelegate = value;
                    // Only helpers that were advised without error reach the list, so every entry
                    // has a valid cookie.
                    m_aEventSinkHelpers.Add(helper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try {
                    // A null list means nothing is subscribed, so removing a handler that was
                    // never added, or removing after Dispose, does nothing.
                    if ((m_aEventSinkHelpers == null)) {
                        return;
                    }
                    // The count is taken before any removal, so later it tells whether the list
                    // held just this one helper.
                    int len = m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (
                    ; (i < len); 
                    i = (i + 1)) {
                        _DAvCompareXEvents_SinkHelper helper = ((_DAvCompareXEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        // The null check skips helpers that hold no delegate for this event.
                        // Delegate Equals compares both the target and the method, so a new
                        // delegate built from the same method on the same object still matches.
                        if (((helper.m_FlipChangedDelegate != null) 
                                    && helper.m_FlipChangedDelegate.Equals(value))) {
                            // Only the first matching helper is removed; a handler added twice
                            // needs two removes.
                            m_aEventSinkHelpers.RemoveAt(i);
                            // The cookie from the add is used to detach this helper from the COM
                            // source.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with two helpers, len is 2, so after removing one the
                            // connection point stays for the other. With one helper, len is 1 and
                            // the else branch tears everything down.
                            if ((len > 1)) {
                                break;
                            }
                            else {
                                // Releases the runtime wrapper's reference to the connection
                                // point, so the next add must look it up again through Init.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Nulling the list, as well as the connection point, makes the
                                // next remove return early and the next add run Init.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same subscribe and unsubscribe pattern as FlipChanged, using the helper's RotateChanged
        /// delegate field.
        /// </summary>
        public event _DAvCompareXEvents_RotateChangedEventHandler RotateChanged
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    _DAvCompareXEvents_SinkHelper helper = new _DAvCompareXEvents_SinkHelper();
                    // One COM subscription per added handler; the cookie goes into the helper for
                    // the matching remove.
                    m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                    helper.m_RotateChangedDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_aEventSinkHelpers == null)) {
                        return;
                    }
                    int len = m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (
                    ; (i < len); 
                    i = (i + 1)) {
                        _DAvCompareXEvents_SinkHelper helper = ((_DAvCompareXEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        // Matches only helpers whose RotateChanged field holds an equal delegate;
                        // helpers registered for other events are skipped by the null check.
                        if (((helper.m_RotateChangedDelegate != null) 
                                    && helper.m_RotateChangedDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((len > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern, using the helper's PageChanged delegate field.
        /// </summary>
        public event _DAvCompareXEvents_PageChangedEventHandler PageChanged
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    _DAvCompareXEvents_SinkHelper helper = new _DAvCompareXEvents_SinkHelper();
                    m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                    helper.m_PageChangedDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_aEventSinkHelpers == null)) {
                        return;
                    }
                    int len = m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (
                    ; (i < len); 
                    i = (i + 1)) {
                        _DAvCompareXEvents_SinkHelper helper = ((_DAvCompareXEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        // The first helper with an equal PageChanged delegate is unadvised and
                        // removed, and the search stops there.
                        if (((helper.m_PageChangedDelegate != null) 
                                    && helper.m_PageChangedDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((len > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern, using the helper's ExtentsChanged delegate field.
        /// </summary>
        public event _DAvCompareXEvents_ExtentsChangedEventHandler ExtentsChanged
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    _DAvCompareXEvents_SinkHelper helper = new _DAvCompareXEvents_SinkHelper();
                    m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                    helper.m_ExtentsChangedDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_aEventSinkHelpers == null)) {
                        return;
                    }
                    int len = m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (
                    ; (i < len); 
                    i = (i + 1)) {
                        _DAvCompareXEvents_SinkHelper helper = ((_DAvCompareXEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        // The comparison uses the ExtentsChanged field, so removing this handler
                        // leaves helpers of other events in place.
                        if (((helper.m_ExtentsChangedDelegate != null) 
                                    && helper.m_ExtentsChangedDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((len > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern, using the helper's HelpString delegate field.
        /// </summary>
        public event _DAvCompareXEvents_HelpStringEventHandler HelpString
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    _DAvCompareXEvents_SinkHelper helper = new _DAvCompareXEvents_SinkHelper();
                    m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                    helper.m_HelpStringDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_aEventSinkHelpers == null)) {
                        return;
                    }
                    int len = m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (
                    ; (i < len); 
                    i = (i + 1)) {
                        _DAvCompareXEvents_SinkHelper helper = ((_DAvCompareXEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        // Helpers are matched on the HelpString field alone; a helper added for
                        // another event never matches here.
                        if (((helper.m_HelpStringDelegate != null) 
                                    && helper.m_HelpStringDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((len > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern, using the helper's StatusChanged delegate field.
        /// </summary>
        public event _DAvCompareXEvents_StatusChangedEventHandler StatusChanged
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    _DAvCompareXEvents_SinkHelper helper = new _DAvCompareXEvents_SinkHelper();
                    m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                    helper.m_StatusChangedDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((m_aEventSinkHelpers == null)) {
                        return;
                    }
                    int len = m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (
                    ; (i < len); 
                    i = (i + 1)) {
                        _DAvCompareXEvents_SinkHelper helper = ((_DAvCompareXEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        // The last matching step for StatusChanged. If this was the only helper of
                        // any event, the shared connection point is released.
                        if (((helper.m_StatusChangedDelegate != null) 
                                    && helper.m_StatusChangedDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((len > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// The container is only stored here. No COM call is made until the first handler is added.
        /// </summary>
        public _DAvCompareXEvents_EventProvider(object container)
        {
            // The cast throws InvalidCastException at construction if the object does not
            // implement the connection-point container interface.
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Unadvises every helper still attached and releases the connection point, as the last
        /// remove does.
        /// </summary>
        public void Dispose()
        {
            System.Threading.Monitor.Enter(this);
            try {
                // A null connection point means no helper is attached, so Dispose does nothing;
                // Dispose is therefore harmless to call more than once.
                if ((m_ConnectionPoint != null)) {
                    // The list is not null whenever the connection point is set, because both are
                    // set in Init and cleared together. Each helper is detached with the cookie it
                    // got from its own Advise.
                    foreach (_DAvCompareXEvents_SinkHelper helper in m_aEventSinkHelpers) {
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
