/*
 * Connects a COM object's connection point for the _DAutoVueXEvents interface to .NET delegates,
 * with one add/remove method pair for each event. The constructor only keeps the object as a
 * connection point container. An add that finds no connection point calls Init, which looks one up
 * and starts an empty helper list. Each add wraps its delegate in a new
 * _DAutoVueXEvents_SinkHelper, advises it and stores it. Each remove finds the first helper
 * holding an equal delegate for that same event and unadvises it; when that helper was the last
 * one of any event, the remove releases the connection point and clears the list so that a later
 * add starts over. Every add and remove locks on the provider itself, so the list and the
 * connection point change for one caller at a time.
 */
namespace AUTOVUEXLib {
    
    
    internal sealed partial class _DAutoVueXEvents_EventProvider : _DAutoVueXEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Assigned in the constructor from the wrapped COM object. Init reads it each time a
        /// connection point is needed, including after a remove has released the previous one, so
        /// it has to stay valid across every add/remove cycle.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one _DAutoVueXEvents_SinkHelper per successful add, in add order, with every event
        /// kind mixed in one list. It is null before the first add and again after the last helper
        /// is removed. The remove methods test for that null so they can return early.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null until Init runs, and null again once the last helper is removed and the object is
        /// released. The add methods test this field to decide whether to call Init. Every cookie
        /// kept on a listed helper was issued by the connection point held here, because the list
        /// is rebuilt whenever this field is.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point for the event interface and replaces the helper list with
        /// an empty one. Only the add methods call it, under the lock and while m_ConnectionPoint
        /// is null, which is also when the list holds no helpers.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.UCOMIConnectionPoint connectionPoint;
            // Identifier of the event interface. It must match the
            // interface the control raises events on, or no connection point is found.
            System.Guid eventsInterfaceId = typeof(_DAutoVueXEvents).GUID;
            // If the lookup throws, neither field below is assigned. m_ConnectionPoint then stays
            // null, and the next add attempts Init again from the start.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsInterfaceId, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            // The list is created after the connection point is stored. From then on both fields
            // are non-null together until a remove of the last helper clears both.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes TempDelegate to BasefileHyperlinkEvent. Under the lock it makes sure a
        /// connection point exists, advises a new sink helper and records that helper. Adding the
        /// same delegate twice creates two helpers with separate cookies, and undoing that takes
        /// two removes.
        /// </summary>
        public void add_BasefileHyperlinkEvent(_DAutoVueXEvents_BasefileHyperlinkEventEventHandler TempDelegate) {
            // Every add and remove takes the same monitor, the provider instance. Init, Advise and
            // the list update therefore form one step with respect to other subscribe and
            // unsubscribe calls.
            lock (this) {
                // True on the first add, and after a remove has released the connection point.
                // Init then gets a fresh connection point from the same container.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Each add call gets its own helper and its own Advise, even when the delegate is
                // one already added. Advise runs before the helper is stored, so if it throws,
                // nothing is added to the list.
                // The cookie is the only handle Unadvise accepts, so it is kept on the helper that
                // remove later finds.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                // Only the BasefileHyperlinkEvent field of this helper is set here.
                // remove_BasefileHyperlinkEvent matches helpers by this field alone.
                TempSinkHelper.m_BasefileHyperlinkEventDelegate = TempDelegate;
                // The helper is stored last, so the list holds only helpers whose Advise succeeded
                // and whose delegate is attached.
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Unsubscribes the first helper, in add order, whose BasefileHyperlinkEvent delegate
        /// equals TempDelegate. A delegate that was never added matches nothing, and so does a null
        /// one, and in either case the call changes nothing. Later duplicates of the same delegate
        /// stay subscribed.
        /// </summary>
        public void remove_BasefileHyperlinkEvent(_DAutoVueXEvents_BasefileHyperlinkEventEventHandler TempDelegate) {
            lock (this) {
                // The list is null before any add and after the last helper was removed. Returning
                // here makes a remove on an empty provider a no-op instead of an error.
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                // Count is read once, before any removal. The loop stops right after the first
                // RemoveAt, so the shrinking list is never indexed past its end. The saved size
                // later tells whether the removed helper was the only one.
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    // Delegate.Equals compares target and method, and for multicast delegates the
                    // whole invocation list. A new delegate built from the same method on the same
                    // object therefore matches the one that was added. Helpers made for other
                    // events fail the first test whenever their field for this event is null.
                    if (((TempSinkHelper.m_BasefileHyperlinkEventDelegate != null) 
                                && TempSinkHelper.m_BasefileHyperlinkEventDelegate.Equals(TempDelegate))) {
                        // The helper leaves the list before Unadvise runs. If Unadvise throws, the
                        // exception propagates with the helper already gone from the list.
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Count is the size before removal, so Count > 1 means other helpers
                        // remain, of this event or of any other, and they still need the
                        // connection point. Example: with 3 helpers, Count is 3, the loop breaks
                        // and 2 helpers stay. With 1 helper, Count is 1 and execution falls
                        // through to the release below.
                        if ((Count > 1)) {
                            break;
                        }
                        // Reached only when the removed helper was the last one in the list.
                        // ReleaseComObject decrements the reference count of the runtime callable
                        // wrapper around the connection point.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        // Clearing both fields returns the provider to its starting state. The
                        // next remove returns at the null check, and the next add runs Init again
                        // against the same container.
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same sequence as add_BasefileHyperlinkEvent, but TempDelegate goes into the
        /// CrossProbeEvent field. If Init or Advise throws, the list is left as it was.
        /// </summary>
        public void add_CrossProbeEvent(_DAutoVueXEvents_CrossProbeEventEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Advise writes the cookie straight into the helper. The cookie and the delegate
                // then travel together, so remove_CrossProbeEvent can unadvise exactly this
                // subscription.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_CrossProbeEventDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Matches on the CrossProbeEvent field only. A delegate added through another event's
        /// accessor is never found here: it lives in a different field, and delegates of different
        /// types are never equal.
        /// </summary>
        public void remove_CrossProbeEvent(_DAutoVueXEvents_CrossProbeEventEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_CrossProbeEventDelegate != null) 
                                && TempSinkHelper.m_CrossProbeEventDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Example: after one CrossProbeEvent add and one OnMouseMove add, removing
                        // the CrossProbeEvent delegate sees Count 2 and breaks. The connection
                        // point stays alive for the OnMouseMove helper.
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnFileLoadProgress. On a fresh provider, or one whose helpers were all
        /// removed, this add is the call that triggers the connection point lookup.
        /// </summary>
        public void add_OnFileLoadProgress(_DAutoVueXEvents_OnFileLoadProgressEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // A separate Advise per subscription, so each OnFileLoadProgress handler gets its
                // own cookie on the connection point.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnFileLoadProgressDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes one helper per call. If a delegate was added twice, the first call removes the
        /// earlier helper and a second call removes the later one.
        /// </summary>
        public void remove_OnFileLoadProgress(_DAutoVueXEvents_OnFileLoadProgressEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnFileLoadProgressDelegate != null) 
                                && TempSinkHelper.m_OnFileLoadProgressDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        // Unadvise takes the cookie that Advise returned for this helper, so only
                        // this subscription is cancelled on the connection point.
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnNewDocument with the same lazy Init, Advise, then store order as the
        /// other add methods.
        /// </summary>
        public void add_OnNewDocument(_DAutoVueXEvents_OnNewDocumentEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                // Setting the delegate after Advise means the helper is registered before its
                // OnNewDocument field is filled.
                TempSinkHelper.m_OnNewDocumentDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnNewDocument helper whose delegate equals TempDelegate. Helpers of
        /// other events are left in place and keep the connection point alive.
        /// </summary>
        public void remove_OnNewDocument(_DAutoVueXEvents_OnNewDocumentEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnNewDocumentDelegate != null) 
                                && TempSinkHelper.m_OnNewDocumentDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        // Once the list is null, any remove for any event returns immediately
                        // until an add creates a new list.
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnMouseMove. Each call adds one entry to the shared list, whatever event
        /// the entries were added for.
        /// </summary>
        public void add_OnMouseMove(_DAutoVueXEvents_OnMouseMoveEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // If Advise throws, no helper is stored and the list keeps its previous size,
                // though the connection point found by Init remains held.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnMouseMoveDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnMouseMove helper that matches. The index of a match depends on the
        /// order of adds across all events, because they share one list.
        /// </summary>
        public void remove_OnMouseMove(_DAutoVueXEvents_OnMouseMoveEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnMouseMoveDelegate != null) 
                                && TempSinkHelper.m_OnMouseMoveDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Example: with helpers for OnMouseMove, then PageChanged, removing the
                        // OnMouseMove delegate finds it at index 0 with Count 2, removes it and
                        // breaks, leaving PageChanged at index 0.
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnMMButtonDblClk. The helper gets only this event's delegate field set.
        /// </summary>
        public void add_OnMMButtonDblClk(_DAutoVueXEvents_OnMMButtonDblClkEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // The cookie from Advise is what remove_OnMMButtonDblClk later passes to Unadvise.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnMMButtonDblClkDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnMMButtonDblClk helper whose delegate equals TempDelegate. A
        /// non-matching delegate leaves the list and the connection point untouched.
        /// </summary>
        public void remove_OnMMButtonDblClk(_DAutoVueXEvents_OnMMButtonDblClkEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnMMButtonDblClkDelegate != null) 
                                && TempSinkHelper.m_OnMMButtonDblClkDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        // The release runs only when this removal emptied the list, so no helper
                        // of any event still holds a cookie on this connection point.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnMMButtonUp, running Init first if no connection point is held.
        /// </summary>
        public void add_OnMMButtonUp(_DAutoVueXEvents_OnMMButtonUpEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Each OnMMButtonUp subscription is advised on its own, even when another helper
                // already exists for the same event.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnMMButtonUpDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnMMButtonUp helper with an equal delegate, then either stops or, when
        /// it was the only helper, tears down the connection.
        /// </summary>
        public void remove_OnMMButtonUp(_DAutoVueXEvents_OnMMButtonUpEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnMMButtonUpDelegate != null) 
                                && TempSinkHelper.m_OnMMButtonUpDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Checking the size taken before RemoveAt is what separates "others
                        // remain" from "list now empty": a Count of 2 here leaves one helper.
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnMMButtonDown through a new sink helper under the provider lock.
        /// </summary>
        public void add_OnMMButtonDown(_DAutoVueXEvents_OnMMButtonDownEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Advise is called on the connection point held by this provider, so all helpers
                // share one connection point until the list empties.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnMMButtonDownDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnMMButtonDown helper whose delegate equals TempDelegate. Nothing
        /// happens when the list is null or holds no match.
        /// </summary>
        public void remove_OnMMButtonDown(_DAutoVueXEvents_OnMMButtonDownEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnMMButtonDownDelegate != null) 
                                && TempSinkHelper.m_OnMMButtonDownDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        // The list is set to null here rather than emptied, so the null checks at
                        // the top of every remove see the provider as unsubscribed.
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnRMButtonDblClk with the same lazy connection setup as every other add
        /// method.
        /// </summary>
        public void add_OnRMButtonDblClk(_DAutoVueXEvents_OnRMButtonDblClkEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // The helper is advised before its OnRMButtonDblClk field is set; the list only
                // sees it after both steps.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnRMButtonDblClkDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnRMButtonDblClk helper that matches. Only one subscription is
        /// cancelled per call, even if duplicates exist.
        /// </summary>
        public void remove_OnRMButtonDblClk(_DAutoVueXEvents_OnRMButtonDblClkEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnRMButtonDblClkDelegate != null) 
                                && TempSinkHelper.m_OnRMButtonDblClkDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        // Releasing here drops the provider's hold on the connection point; the
                        // container kept in m_ConnectionPointContainer is not released.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnRMButtonUp. The first add after a full teardown creates a new list and
        /// connection point through Init.
        /// </summary>
        public void add_OnRMButtonUp(_DAutoVueXEvents_OnRMButtonUpEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // The cookie written here identifies this OnRMButtonUp subscription alone.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnRMButtonUpDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnRMButtonUp helper whose delegate equals TempDelegate, searching in
        /// add order from index 0.
        /// </summary>
        public void remove_OnRMButtonUp(_DAutoVueXEvents_OnRMButtonUpEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnRMButtonUpDelegate != null) 
                                && TempSinkHelper.m_OnRMButtonUpDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Breaking right after RemoveAt matters: continuing the loop with the old
                        // Count would read past the end of the shortened list.
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnRMButtonDown through a new helper, a new Advise and one new list entry.
        /// </summary>
        public void add_OnRMButtonDown(_DAutoVueXEvents_OnRMButtonDownEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // After Advise returns, the helper's cookie is set, so a later remove can always
                // unadvise it.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnRMButtonDownDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnRMButtonDown helper that matches TempDelegate and unadvises it with
        /// its cookie.
        /// </summary>
        public void remove_OnRMButtonDown(_DAutoVueXEvents_OnRMButtonDownEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnRMButtonDownDelegate != null) 
                                && TempSinkHelper.m_OnRMButtonDownDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        // Both fields are cleared together, which keeps the rule that the list and
                        // the connection point are either both set or both null.
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnLMButtonDblClk under the lock, calling Init only while m_ConnectionPoint
        /// is null.
        /// </summary>
        public void add_OnLMButtonDblClk(_DAutoVueXEvents_OnLMButtonDblClkEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Advise runs first, and a helper whose Advise failed never reaches the list.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnLMButtonDblClkDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnLMButtonDblClk helper with an equal delegate; helpers added for
        /// other events are skipped by the null and Equals test.
        /// </summary>
        public void remove_OnLMButtonDblClk(_DAutoVueXEvents_OnLMButtonDblClkEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnLMButtonDblClkDelegate != null) 
                                && TempSinkHelper.m_OnLMButtonDblClkDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        // Reached only when Count was 1, that is, the single remaining helper was
                        // this one.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnLMButtonUp; the new helper joins the end of the shared list.
        /// </summary>
        public void add_OnLMButtonUp(_DAutoVueXEvents_OnLMButtonUpEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Each call issues a new cookie, so adding the same handler twice gives two
                // independent subscriptions.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnLMButtonUpDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnLMButtonUp helper whose delegate equals TempDelegate, which is the
        /// earliest matching add still present.
        /// </summary>
        public void remove_OnLMButtonUp(_DAutoVueXEvents_OnLMButtonUpEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnLMButtonUpDelegate != null) 
                                && TempSinkHelper.m_OnLMButtonUpDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Example: three adds in total and one OnLMButtonUp removal: Count 3 is
                        // greater than 1, so the loop breaks with two helpers left and the
                        // connection point kept.
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to OnLMButtonDown through the same lazy Init, Advise and store sequence.
        /// </summary>
        public void add_OnLMButtonDown(_DAutoVueXEvents_OnLMButtonDownEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Only the OnLMButtonDown delegate field is set on this helper.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_OnLMButtonDownDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first OnLMButtonDown helper that matches. When the list is null, for
        /// instance before any add, the call returns without touching the connection point.
        /// </summary>
        public void remove_OnLMButtonDown(_DAutoVueXEvents_OnLMButtonDownEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_OnLMButtonDownDelegate != null) 
                                && TempSinkHelper.m_OnLMButtonDownDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        // The connection point is released only after its last cookie was
                        // unadvised on the line above.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to BookmarkFired; the provider lock covers the Init check, Advise and the
        /// list update.
        /// </summary>
        public void add_BookmarkFired(_DAutoVueXEvents_BookmarkFiredEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Advise supplies the cookie through the out parameter straight into the helper
                // field.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_BookmarkFiredDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first BookmarkFired helper whose delegate equals TempDelegate. A null
        /// TempDelegate never matches, because a stored delegate is never equal to null.
        /// </summary>
        public void remove_BookmarkFired(_DAutoVueXEvents_BookmarkFiredEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_BookmarkFiredDelegate != null) 
                                && TempSinkHelper.m_BookmarkFiredDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        // After this release, m_ConnectionPoint is set to null, and the next add,
                        // of any event, looks the connection point up again.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to FlipChanged with a new helper, cookie and list entry.
        /// </summary>
        public void add_FlipChanged(_DAutoVueXEvents_FlipChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Advise may throw; in that case the list stays as it was, because the Add below
                // is not reached.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_FlipChangedDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first FlipChanged helper that matches, leaving any duplicates for later
        /// removes.
        /// </summary>
        public void remove_FlipChanged(_DAutoVueXEvents_FlipChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_FlipChangedDelegate != null) 
                                && TempSinkHelper.m_FlipChangedDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Count greater than 1 keeps the connection point, since some helper still
                        // needs it.
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to RotateChanged; a provider whose helpers were all removed reconnects here
        /// through Init.
        /// </summary>
        public void add_RotateChanged(_DAutoVueXEvents_RotateChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // The RotateChanged subscription is registered with its own cookie before its
                // delegate is attached.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_RotateChangedDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first RotateChanged helper whose delegate equals TempDelegate and cancels
        /// its subscription.
        /// </summary>
        public void remove_RotateChanged(_DAutoVueXEvents_RotateChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_RotateChangedDelegate != null) 
                                && TempSinkHelper.m_RotateChangedDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        // The last helper is gone, so the connection point is released and both
                        // fields are reset.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to PageChanged through a new sink helper stored in the shared list.
        /// </summary>
        public void add_PageChanged(_DAutoVueXEvents_PageChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // The cookie obtained here is the one remove_PageChanged later passes to Unadvise.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_PageChangedDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first PageChanged helper whose delegate equals TempDelegate; with no match
        /// the loop ends without changes.
        /// </summary>
        public void remove_PageChanged(_DAutoVueXEvents_PageChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_PageChangedDelegate != null) 
                                && TempSinkHelper.m_PageChangedDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        // Clearing the field after the release means the next add does not try to
                        // advise on a released wrapper.
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to ExtentsChanged, reusing the connection point if one is held.
        /// </summary>
        public void add_ExtentsChanged(_DAutoVueXEvents_ExtentsChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Advise registers this helper on the connection point and writes its cookie.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_ExtentsChangedDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first ExtentsChanged helper with an equal delegate. The search order is add
        /// order across all events.
        /// </summary>
        public void remove_ExtentsChanged(_DAutoVueXEvents_ExtentsChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_ExtentsChangedDelegate != null) 
                                && TempSinkHelper.m_ExtentsChangedDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Example: a single ExtentsChanged helper gives Count 1, so after Unadvise
                        // the code falls through and tears the connection down.
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to HelpString under the provider lock, with the lazy Init check first.
        /// </summary>
        public void add_HelpString(_DAutoVueXEvents_HelpStringEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // Each HelpString add gets a separate Advise and cookie.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_HelpStringDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first HelpString helper whose delegate equals TempDelegate; later equal
        /// delegates need further calls.
        /// </summary>
        public void remove_HelpString(_DAutoVueXEvents_HelpStringEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_HelpStringDelegate != null) 
                                && TempSinkHelper.m_HelpStringDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        // Runs only after the removal that left the list empty.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to StatusChanged, adding one helper to the shared list.
        /// </summary>
        public void add_StatusChanged(_DAutoVueXEvents_StatusChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // The helper is advised before it is stored, keeping failed subscriptions out of
                // the list.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_StatusChangedDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first StatusChanged helper that matches TempDelegate and unadvises it.
        /// </summary>
        public void remove_StatusChanged(_DAutoVueXEvents_StatusChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_StatusChangedDelegate != null) 
                                && TempSinkHelper.m_StatusChangedDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        // Other helpers remain when Count exceeds 1, so the loop stops without
                        // touching the connection point.
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes to ModeChanged with the same Init, Advise and store sequence as the other add
        /// methods.
        /// </summary>
        public void add_ModeChanged(_DAutoVueXEvents_ModeChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DAutoVueXEvents_SinkHelper TempSinkHelper = new _DAutoVueXEvents_SinkHelper();
                // The cookie written here ties this ModeChanged subscription to its helper for
                // later removal.
                this.m_ConnectionPoint.Advise(TempSinkHelper, out TempSinkHelper.m_dwCookie);
                TempSinkHelper.m_ModeChangedDelegate = TempDelegate;
                this.m_aEventSinkHelpers.Add(TempSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes the first ModeChanged helper whose delegate equals TempDelegate. If the list is
        /// null or nothing matches, the call has no effect.
        /// </summary>
        public void remove_ModeChanged(_DAutoVueXEvents_ModeChangedEventHandler TempDelegate) {
            lock (this) {
                if ((this.m_aEventSinkHelpers == null)) {
                    return;
                }
                int Count = this.m_aEventSinkHelpers.Count;
                for (int i = 0; (i < Count); i = (i + 1)) {
                    _DAutoVueXEvents_SinkHelper TempSinkHelper = ((_DAutoVueXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((TempSinkHelper.m_ModeChangedDelegate != null) 
                                && TempSinkHelper.m_ModeChangedDelegate.Equals(TempDelegate))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(TempSinkHelper.m_dwCookie);
                        if ((Count > 1)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        // Leaves the provider as if newly constructed: only the container
                        // reference remains set.
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Keeps TempObject as a connection point container and does not look up the connection
        /// point yet; that waits for the first add. A null TempObject passes the cast, and the
        /// first add then fails when Init calls the container.
        /// </summary>
        public _DAutoVueXEvents_EventProvider(object TempObject) {
            // The cast throws InvalidCastException when TempObject does not support the container
            // interface, so construction fails before any event can be wired.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(TempObject));
        }
        
        /// <summary>
        /// Runs finalization now rather than waiting for the collector. The Finalize MethodInfo is
        /// taken from System.Object but invoked on this instance, and because Finalize is virtual
        /// the call dispatches to the runtime type's override.
        /// </summary>
        public void Dispose() {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Called after the explicit Finalize so the collector does not run finalization a
            // second time for this instance.
            System.GC.SuppressFinalize(this);
        }
    }
}
