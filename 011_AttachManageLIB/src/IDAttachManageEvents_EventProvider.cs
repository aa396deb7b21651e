/*
 * Connects .NET delegates to the COM events of an object that exposes a connection point
 * container, so callers can subscribe handlers for the IDAttachManageEvents interface. Each add_
 * method first finds the connection point through Init if needed. It then wraps the handler in a
 * new IDAttachManageEvents_SinkHelper, advises the connection point with that sink, and keeps the
 * sink with its cookie in a shared list. Each remove_ method finds the first sink that holds an
 * equal delegate for the same event and unadvises it by cookie. Once the list is empty, it
 * releases the connection point so the next add starts over. Every add and remove holds a lock
 * taken on the instance itself.
 */
namespace AttachManageLIB
{
    using System.Runtime.InteropServices;
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Threading;

    internal sealed partial class IDAttachManageEvents_EventProvider : IDAttachManageEvents_Event, IDisposable
    {
        // Methods
        public void add_BeforeFileOpened(IDAttachManageEvents_BeforeFileOpenedEventHandler handler)
        {
            // The lock on the instance keeps concurrent subscribe and unsubscribe calls from
            // interleaving the connection point lookup, the Advise call and the list update. The
            // finally block releases the lock even when Init or Advise throws.
            Monitor.Enter(this);
            try
            {
                // The connection point is null before the first subscription and again after the
                // last sink has been removed. So this check also rebuilds the connection point and
                // an empty sink list after a full unsubscribe.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // Every subscription gets its own sink, even when the same handler is added twice.
                // Only this method's delegate field is assigned on it, which is what lets the
                // remove_ methods tell the events apart.
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                // Advise hands the sink to the COM object and writes the connection cookie
                // straight into the sink. That cookie is the only record Unadvise later uses. If
                // Advise throws, the sink is never added to the list.
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                // This field is the one remove_BeforeFileOpened compares against. The sink's other
                // event fields are not assigned by this method.
                sink.m_BeforeFileOpenedDelegate = handler;
                // The list keeps the sink reachable so a later remove can find its cookie. A
                // sink's position in the list says nothing about which event it serves.
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same subscription sequence as add_BeforeFileOpened, but the handler goes into the sink's
        /// BeforeFileAdded field. Only remove_BeforeFileAdded will find it again.
        /// </summary>
        public void add_BeforeFileAdded(IDAttachManageEvents_BeforeFileAddedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_BeforeFileAddedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// A delegate subscribed here and also to another event lives in two separate sinks with
        /// two separate cookies.
        /// </summary>
        public void add_BeforeFileCommand(IDAttachManageEvents_BeforeFileCommandEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_BeforeFileCommandDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribing the same handler here twice advises the connection point twice, so the COM
        /// object ends up holding two sinks for it.
        /// </summary>
        public void add_OnCustomMenuCommand(IDAttachManageEvents_OnCustomMenuCommandEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_OnCustomMenuCommandDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The handler is stored in the sink's OnFileSelecteded field, under that exact spelling,
        /// which remove_OnFileSelecteded checks.
        /// </summary>
        public void add_OnFileSelecteded(IDAttachManageEvents_OnFileSelectededEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_OnFileSelectededDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same lazy lookup, Advise and list append as the other add_ methods, keyed on the
        /// OnLocalFileAdded field.
        /// </summary>
        public void add_OnLocalFileAdded(IDAttachManageEvents_OnLocalFileAddedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_OnLocalFileAddedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The handler is kept in the sink's OnSelectChange field.
        /// </summary>
        public void add_OnSelectChange(IDAttachManageEvents_OnSelectChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_OnSelectChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The handler is kept in the sink's OnStatusChange field.
        /// </summary>
        public void add_OnStatusChange(IDAttachManageEvents_OnStatusChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_OnStatusChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The handler is kept in the sink's AfterSaveToURL field. Like the others, the call runs
        /// under the instance lock.
        /// </summary>
        public void add_AfterSaveToURL(IDAttachManageEvents_AfterSaveToURLEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IDAttachManageEvents_SinkHelper sink = new IDAttachManageEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_AfterSaveToURLDelegate = handler;
                this.m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Stores the container cast to UCOMIConnectionPointContainer. An object that does not
        /// implement that interface fails here with an InvalidCastException rather than at the
        /// first subscription. No connection point is looked up until a handler is added.
        /// </summary>
        public IDAttachManageEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }

        /// <summary>
        /// Looks up the non-public Finalize method declared on object and invokes it on this
        /// instance. Reflection invocation dispatches virtually, so any Finalize override on this
        /// class is the one that runs. GC.SuppressFinalize then stops the garbage collector from
        /// running finalization for this object again.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Asks the container for the connection point of the IDAttachManageEvents interface,
        /// identified by that interface's GUID, and starts a fresh empty sink list. It is called
        /// only from the add_ methods, only while they hold the lock, and only when
        /// m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            Guid riid = typeof(IDAttachManageEvents).GUID;
            // The IID goes by ref because FindConnectionPoint takes it by reference. The
            // connection point found is written directly into the field.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public void remove_BeforeFileOpened(IDAttachManageEvents_BeforeFileOpenedEventHandler handler)
        {
            // Removes at most one subscription: the first sink whose BeforeFileOpened delegate
            // equals handler. The same lock as the add_ methods guards this.
            Monitor.Enter(this);
            try
            {
                // A null list means nothing has been subscribed since construction, or the last
                // sink was already removed. In either case there is nothing to unadvise and the
                // call does nothing.
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                // count is read once and not refreshed after RemoveAt. That is enough because the
                // loop breaks right after the single removal.
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    // Delegate equality compares the target object and method, so a separately
                    // created delegate for the same method on the same object also matches. The
                    // null check skips sinks built by other add_ methods, whose field for this
                    // event is not set.
                    if ((helper.m_BeforeFileOpenedDelegate != null) && helper.m_BeforeFileOpenedDelegate.Equals(handler))
                    {
                        // Only the first match is removed, so a handler added twice must be
                        // removed twice. A handler that was never added leaves the list and the
                        // connection unchanged.
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        // The cookie stored by Advise identifies exactly this sink's connection,
                        // leaving other sinks on the same connection point advised.
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // count is the size before removal, so 1 means the list is now empty. For
                        // example, with two sinks, removing one sees count 2 and keeps the
                        // connection point; removing the other later sees count 1 and tears it
                        // down.
                        if (count == 1)
                        {
                            // Decrements the runtime callable wrapper's reference count for the
                            // connection point. Nulling both fields returns the provider to its
                            // initial state, so a later add calls Init again.
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search, unadvise and teardown as remove_BeforeFileOpened, matching only on the
        /// BeforeFileAdded delegate field.
        /// </summary>
        public void remove_BeforeFileAdded(IDAttachManageEvents_BeforeFileAddedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    // A sink for another event that happens to hold the same delegate object is
                    // not touched, because only the BeforeFileAdded field is compared.
                    if ((helper.m_BeforeFileAddedDelegate != null) && helper.m_BeforeFileAddedDelegate.Equals(handler))
                    {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches only on the BeforeFileCommand field. Removing the last remaining sink of any
        /// kind releases the shared connection point.
        /// </summary>
        public void remove_BeforeFileCommand(IDAttachManageEvents_BeforeFileCommandEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    if ((helper.m_BeforeFileCommandDelegate != null) && helper.m_BeforeFileCommandDelegate.Equals(handler))
                    {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // The teardown depends on the total number of sinks, not on how many serve
                        // BeforeFileCommand. Sinks for other events therefore keep the connection
                        // point alive.
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// If a delegate is subscribed to OnCustomMenuCommand and another event, this removes only
        /// the OnCustomMenuCommand sink.
        /// </summary>
        public void remove_OnCustomMenuCommand(IDAttachManageEvents_OnCustomMenuCommandEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    if ((helper.m_OnCustomMenuCommandDelegate != null) && helper.m_OnCustomMenuCommandDelegate.Equals(handler))
                    {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on the OnFileSelecteded field, the same one add_OnFileSelecteded fills.
        /// </summary>
        public void remove_OnFileSelecteded(IDAttachManageEvents_OnFileSelectededEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    if ((helper.m_OnFileSelectededDelegate != null) && helper.m_OnFileSelectededDelegate.Equals(handler))
                    {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, keyed on the OnLocalFileAdded field. A null sink list returns at once.
        /// </summary>
        public void remove_OnLocalFileAdded(IDAttachManageEvents_OnLocalFileAddedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    if ((helper.m_OnLocalFileAddedDelegate != null) && helper.m_OnLocalFileAddedDelegate.Equals(handler))
                    {
                        // The sink leaves the list before Unadvise runs. If Unadvise throws, the
                        // finally block still releases the lock, but the sink is already gone from
                        // the list.
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, keyed on the OnSelectChange field.
        /// </summary>
        public void remove_OnSelectChange(IDAttachManageEvents_OnSelectChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    if ((helper.m_OnSelectChangeDelegate != null) && helper.m_OnSelectChangeDelegate.Equals(handler))
                    {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, keyed on the OnStatusChange field.
        /// </summary>
        public void remove_OnStatusChange(IDAttachManageEvents_OnStatusChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    if ((helper.m_OnStatusChangeDelegate != null) && helper.m_OnStatusChangeDelegate.Equals(handler))
                    {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, keyed on the AfterSaveToURL field. Like every remove_ method, it breaks
        /// after the first match.
        /// </summary>
        public void remove_AfterSaveToURL(IDAttachManageEvents_AfterSaveToURLEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers == null)
                {
                    return;
                }
                int count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IDAttachManageEvents_SinkHelper helper = (IDAttachManageEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                    if ((helper.m_AfterSaveToURLDelegate != null) && helper.m_AfterSaveToURLDelegate.Equals(handler))
                    {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        // Fields
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds the sinks created by the add_ methods, one per subscription, each with its cookie.
        /// It is null until the first add and becomes null again when the last sink is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Set by Init and cleared together with the sink list when the last sink is removed. Every
        /// Advise and Unadvise goes through it.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;
    }
}
