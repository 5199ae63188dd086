/*
 * Forwards events from a COM object to .NET delegates through the COM connection-point mechanism.
 * The provider wraps an object that implements IConnectionPointContainer; on the first
 * subscription it looks up the connection point for one event interface, and for each handler
 * added it creates a new sink helper, advises it, and records the cookie in a list. When the COM
 * object raises an event it calls the matching method on every advised helper, and a helper
 * forwards the call only if it holds a delegate for that event. Removing a handler unadvises its
 * helper, and removing the last helper of any kind, or calling Dispose, releases the connection
 * point so the next add starts from scratch. All changes to the subscriptions run under a lock on
 * the provider instance.
 */
namespace WellaRio
{
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ClassInterfaceType.None means COM callers reach this object only through
    /// _DLGUBaseOpenApiEvents, the interface the connection point calls back on; no extra class
    /// interface is generated.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _DLGUBaseOpenApiEvents_SinkHelper : _DLGUBaseOpenApiEvents
    {
        /// <summary>
        /// The fields are public so the provider can fill one after Advise; a field left null makes
        /// that event a no-op for this helper.
        /// </summary>
        public _DLGUBaseOpenApiEvents_ReadyStateChangeEventHandler m_ReadyStateChangeDelegate;
        /// <summary>
        /// Every helper the provider creates has exactly one of these twelve fields set. A helper
        /// advised for ring events still receives every other event call from the COM source and
        /// drops those calls, because its other fields are null.
        /// </summary>
        public _DLGUBaseOpenApiEvents_SendRingEventEventHandler m_SendRingEventDelegate;
        public _DLGUBaseOpenApiEvents_SendChannelListEventEventHandler m_SendChannelListEventDelegate;
        public _DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler m_SendChannelOutEventDelegate;
        /// <summary>
        /// This handler type takes no arguments, matching the parameterless SendNetworkErrorEvent
        /// method below; most of the other handlers take one or two strings by reference.
        /// </summary>
        public _DLGUBaseOpenApiEvents_SendNetworkErrorEventEventHandler m_SendNetworkErrorEventDelegate;
        public _DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler m_SendLoginResultEventDelegate;
        public _DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler m_SendCommandResultEventDelegate;
        public _DLGUBaseOpenApiEvents_SendEtcEventEventHandler m_SendEtcEventDelegate;
        public _DLGUBaseOpenApiEvents_SendSMSEventEventHandler m_SendSMSEventDelegate;
        public _DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler m_SendPeerMsgEventDelegate;
        public _DLGUBaseOpenApiEvents_SendDtmfEventEventHandler m_SendDtmfEventDelegate;
        public _DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler m_SendCmdErrorEventDelegate;
        
        /// <summary>
        /// Token returned by IConnectionPoint.Advise; Unadvise needs this exact value to detach the
        /// sink. It stays 0 until Advise has returned.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The COM source calls this method on every advised helper, so one ReadyStateChange
        /// reaches all of them. Only helpers created by add_ReadyStateChange have a delegate here.
        /// </summary>
        public void ReadyStateChange()
        {
            // The provider calls Advise before it assigns the delegate, so an event fired in
            // between finds this field null; the check drops that call instead of throwing
            // NullReferenceException.
            if ((this.m_ReadyStateChangeDelegate != null)) {
                // An exception thrown by the handler is not caught here and propagates out of this
                // method. The handler runs on whichever thread the COM source uses for the call,
                // and nothing in this method moves the call to another thread.
                this.m_ReadyStateChangeDelegate();
            }
        }
        
        /// <summary>
        /// The argument is passed by reference, so a handler that assigns to a sends the new string
        /// back out through this call to the COM caller.
        /// </summary>
        public void SendRingEvent(ref string a)
        {
            // When this helper holds no ring handler, the method returns at once and a goes back
            // to the caller unchanged.
            if ((this.m_SendRingEventDelegate != null)) {
                // If the delegate is multicast, its targets run in order and each one sees the
                // value of a left by the one before; the caller receives the value left by the
                // last.
                this.m_SendRingEventDelegate(ref a);
            }
        }
        
        /// <summary>
        /// Same forwarding pattern as SendRingEvent, applied to the channel list string.
        /// </summary>
        public void SendChannelListEvent(ref string a)
        {
            if ((this.m_SendChannelListEventDelegate != null)) {
                // Whatever the handler leaves in a when it returns goes back to the COM caller.
                this.m_SendChannelListEventDelegate(ref a);
            }
        }
        
        /// <summary>
        /// Forwards the channel out string. A helper subscribed to another event has a null field
        /// here, so it ignores the call.
        /// </summary>
        public void SendChannelOutEvent(ref string a)
        {
            if ((this.m_SendChannelOutEventDelegate != null)) {
                // The string is passed on by reference, so the handler reads and may replace the
                // caller's value.
                this.m_SendChannelOutEventDelegate(ref a);
            }
        }
        
        /// <summary>
        /// Carries no data. Helpers without a network error handler, which means every helper
        /// created by the other eleven add methods, drop the call.
        /// </summary>
        public void SendNetworkErrorEvent()
        {
            if ((this.m_SendNetworkErrorEventDelegate != null)) {
                // Handler exceptions are not caught here, the same as in ReadyStateChange.
                this.m_SendNetworkErrorEventDelegate();
            }
        }
        
        /// <summary>
        /// Forwards the login result string. The value the handler leaves in a is returned to the
        /// caller.
        /// </summary>
        public void SendLoginResultEvent(ref string a)
        {
            if ((this.m_SendLoginResultEventDelegate != null)) {
                // Invoked only on helpers created by add_SendLoginResultEvent, because only those
                // set this field.
                this.m_SendLoginResultEventDelegate(ref a);
            }
        }
        
        /// <summary>
        /// Forwards the command result string by reference. The null check drops calls to helpers
        /// advised for other events.
        /// </summary>
        public void SendCommandResultEvent(ref string a)
        {
            if ((this.m_SendCommandResultEventDelegate != null)) {
                // The handler's changes to a go back to the COM caller once this call returns.
                this.m_SendCommandResultEventDelegate(ref a);
            }
        }
        
        /// <summary>
        /// Carries two strings; a handler may replace either one, and both go back out by
        /// reference.
        /// </summary>
        public void SendEtcEvent(ref string a, ref string b)
        {
            // Neither string is touched when no Etc handler is set; both go back to the caller
            // exactly as they arrived.
            if ((this.m_SendEtcEventDelegate != null)) {
                // The arguments are passed in the order a, b, so the handler's first parameter is
                // always the first string from the caller.
                this.m_SendEtcEventDelegate(ref a, ref b);
            }
        }
        
        /// <summary>
        /// Forwards the SMS string by reference. A helper with no SMS handler ignores the call.
        /// </summary>
        public void SendSMSEvent(ref string a)
        {
            if ((this.m_SendSMSEventDelegate != null)) {
                // If the handler throws, the exception leaves this method and a keeps whatever
                // value it had when the throw happened.
                this.m_SendSMSEventDelegate(ref a);
            }
        }
        
        /// <summary>
        /// Forwards the peer message string. The handler may replace it, and the caller receives
        /// the replacement.
        /// </summary>
        public void SendPeerMsgEvent(ref string a)
        {
            if ((this.m_SendPeerMsgEventDelegate != null)) {
                // Reached only on helpers created by add_SendPeerMsgEvent; every other helper
                // holds null here.
                this.m_SendPeerMsgEventDelegate(ref a);
            }
        }
        
        /// <summary>
        /// Forwards the DTMF string by reference, following the same null-checked pattern as the
        /// other single-string events.
        /// </summary>
        public void SendDtmfEvent(ref string a)
        {
            if ((this.m_SendDtmfEventDelegate != null)) {
                // The value the handler leaves in a is returned to the COM caller.
                this.m_SendDtmfEventDelegate(ref a);
            }
        }
        
        /// <summary>
        /// Also carries two by-reference strings; a handler's changes to either flow back to the
        /// caller.
        /// </summary>
        public void SendCmdErrorEvent(ref string a, ref string b)
        {
            // With no command error handler set, both strings go back unchanged and the call does
            // nothing else.
            if ((this.m_SendCmdErrorEventDelegate != null)) {
                // Argument order is kept as a, b, so the handler receives the caller's strings in
                // their original positions.
                this.m_SendCmdErrorEventDelegate(ref a, ref b);
            }
        }
        
        /// <summary>
        /// Only the provider creates helpers. Every delegate starts null and the cookie starts at 0
        /// until Advise supplies one.
        /// </summary>
        internal _DLGUBaseOpenApiEvents_SinkHelper()
        {
            // The 0 placed here is overwritten as soon as Advise returns. Unadvise only ever
            // receives the cookie that Advise produced, not this starting value.
            this.m_dwCookie = 0;
            this.m_ReadyStateChangeDelegate = null;
            this.m_SendRingEventDelegate = null;
            this.m_SendChannelListEventDelegate = null;
            this.m_SendChannelOutEventDelegate = null;
            this.m_SendNetworkErrorEventDelegate = null;
            this.m_SendLoginResultEventDelegate = null;
            this.m_SendCommandResultEventDelegate = null;
            this.m_SendEtcEventDelegate = null;
            this.m_SendSMSEventDelegate = null;
            this.m_SendPeerMsgEventDelegate = null;
            this.m_SendDtmfEventDelegate = null;
            this.m_SendCmdErrorEventDelegate = null;
        }
    }
    
    /// <summary>
    /// Supplies the add and remove accessors for each event. The lock is this instance, shared by
    /// all twelve pairs, so subscriptions to different events serialize with each other and with
    /// Init. m_ConnectionPoint and m_aEventSinkHelpers are either both null or both set, and the
    /// list holds exactly one helper per live Advise.
    /// </summary>
    internal sealed class _DLGUBaseOpenApiEvents_EventProvider : _DLGUBaseOpenApiEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Set once by the constructor and kept for the provider's lifetime, so Init can look up
        /// the connection point again after the last handler has been removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds the helpers as untyped entries in the order they were added, and the remove
        /// methods cast each entry back when they read it. Because each scan starts at index 0, the
        /// oldest matching subscription is the one removed. For example, with [ReadyA, RingB,
        /// RingB], removing RingB takes out index 1 and leaves [ReadyA, RingB].
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Obtained by Init and released by the last remove or by Dispose. A null value here is
        /// what makes every add method call Init before it advises a sink.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point for the event interface named by the GUID below and starts
        /// a fresh, empty helper list. It runs only while m_ConnectionPoint is null, which means no
        /// helper is advised, so replacing the list loses nothing.
        /// </summary>
        private void Init()
        {
            // Starts null and receives the result of FindConnectionPoint. The field is only
            // assigned after that call returns without throwing.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            // The Guid(byte[]) constructor needs exactly 16 bytes and throws ArgumentException for
            // any other length. The GUID is rebuilt on every Init call and is never cached.
            System.Guid interfaceId = new System.Guid(new byte[] {
                        175,
                        149,
                        180,
                        151,
                        66,
                        255,
                        191,
                        70,
                        156,
                        138,
                        22,
                        217,
                        118,
                        80,
                        112,
                        29});
            // This signature turns failure HRESULTs into exceptions, so if the container has no
            // connection point for this interface the call throws. Both fields then stay null, and
            // the next add tries again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref interfaceId, out connectionPoint);
            // Callers hold the provider lock, so the two assignments are seen together: no add or
            // remove can find a connection point that has no list.
            this.m_ConnectionPoint = connectionPoint;
            // Any earlier list was set to null by the teardown that cleared m_ConnectionPoint. The
            // new empty list therefore starts the count from zero, and the next remove reads the
            // count correctly.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Every call advises a new sink, even for a delegate already subscribed. Adding the same
        /// handler twice makes it run twice per event, and it takes two removes to detach it.
        /// </summary>
        public void add_ReadyStateChange(_DLGUBaseOpenApiEvents_ReadyStateChangeEventHandler value)
        {
            // Declared outside the try block so the finally block can read it. It stays false if
            // Monitor.Enter throws before it takes the lock.
            bool lockTaken = false;
            try {
                // With this overload lockTaken becomes true only once the lock is held, so the
                // finally block exits only a lock that was actually taken.
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // This covers the first subscription and also the first one after the last handler
                // was removed, which reconnects.
                if ((this.m_ConnectionPoint == null)) {
                    // Init runs under the same lock, so two threads subscribing at once cannot
                    // both look up a connection point.
                    this.Init();
                }
                // Each subscription gets its own helper, which becomes a separate COM sink with
                // its own cookie. One handler can then be detached without disturbing the others,
                // even handlers for the same event.
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the helper is never given a delegate or added to the list. The
                // list therefore only ever holds helpers that were advised, each with the cookie
                // it needs for Unadvise.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                // The cookie is stored before the helper joins the list, so every helper that
                // remove or Dispose later finds already has the cookie that Unadvise needs.
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ReadyStateChangeDelegate = value;
                // Adding the helper is the last step, after the COM side has accepted it and its
                // cookie and delegate are set, so the list and the advised sinks stay one-for-one.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    // Runs even when Init or Advise throws, so a failed subscription releases the
                    // lock and the exception reaches the caller.
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes only the first helper whose delegate equals value, then stops. Delegate equality
        /// compares target and method, so a new delegate built for the same method and object still
        /// matches. An unknown handler, or a call with no subscriptions at all, changes nothing.
        /// </summary>
        public void remove_ReadyStateChange(_DLGUBaseOpenApiEvents_ReadyStateChangeEventHandler value)
        {
            bool lockTaken = false;
            try {
                // Uses the same lock as every add and as Dispose, so no helper can be added or
                // unadvised between reading the count and the removal below.
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // The list is null before the first add and after the last removal; removing a
                // handler then does nothing.
                if ((this.m_aEventSinkHelpers != null)) {
                    // Count is read once. The loop breaks right after RemoveAt, so the shifted
                    // indices are never read against the stale count.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            // The cast cannot fail for entries placed by the add methods, because
                            // each of them adds only _DLGUBaseOpenApiEvents_SinkHelper instances.
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // A helper for a different event has this field null and is skipped.
                            if (((sinkHelper.m_ReadyStateChangeDelegate != null) 
                                        && sinkHelper.m_ReadyStateChangeDelegate.Equals(value))) {
                                // The entry leaves the list first, and then its saved cookie is
                                // handed to Unadvise. If Unadvise throws, the finally block still
                                // releases the lock and the exception goes to the caller.
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                // After a successful Unadvise the COM source stops calling this
                                // helper, and the helper is no longer referenced by the provider.
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // count was read before the removal, so a value of 1 means the list
                                // is now empty. For example, with three sinks, removing one leaves
                                // the connection point in place; removing the last one releases
                                // it. Nulling both fields returns the provider to its starting
                                // state, so the next add runs Init again.
                                if ((count <= 1)) {
                                    // Once ReleaseComObject has run, this runtime wrapper must not
                                    // be used again, which is why the field is cleared on the next
                                    // line.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stops after the first match, so a handler added twice needs two
                                // remove calls. It also prevents further reads of the list after
                                // RemoveAt has shifted the indices.
                                break;
                            }
                            // The index advances only past helpers that do not match; a match
                            // always leaves through the break above.
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same sequence as add_ReadyStateChange; the new helper forwards only ring events.
        /// </summary>
        public void add_SendRingEvent(_DLGUBaseOpenApiEvents_SendRingEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    // Ring handlers and handlers for any other event share the one connection
                    // point found here. Init runs only when no helper of any kind is advised.
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // A new sink is advised on every call, even when helpers for other events are
                // already attached to the same connection point.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the ring field is set, so this helper ignores the other eleven events the
                // COM source sends it.
                sinkHelper.m_SendRingEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same matching and teardown rules as remove_ReadyStateChange, applied to ring handlers.
        /// </summary>
        public void remove_SendRingEvent(_DLGUBaseOpenApiEvents_SendRingEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // Counts helpers for every event, not only ring helpers, so the teardown below
                    // happens only when this ring helper is the last helper of any kind.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // A ReadyStateChange helper in the list is skipped here because its
                            // ring field is null, even if the same object and method were
                            // subscribed to both events.
                            if (((sinkHelper.m_SendRingEventDelegate != null) 
                                        && sinkHelper.m_SendRingEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: with [RingA] alone, count is 1, so removing RingA
                                // empties the list and releases the connection point. With [RingA,
                                // SmsB], count is 2 and the connection point stays for SmsB.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void add_SendChannelListEvent(_DLGUBaseOpenApiEvents_SendChannelListEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    // Only the first subscription after construction, after Dispose, or after the
                    // last removal reaches Init. Later adds reuse the connection point that is
                    // already stored.
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the helper created above is never stored, and the provider's
                // list and connection point are left as they were before the call.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Set only after the cookie is recorded; the sink's null check covers any channel
                // list event that arrives before this line runs.
                sinkHelper.m_SendChannelListEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void remove_SendChannelListEvent(_DLGUBaseOpenApiEvents_SendChannelListEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count is read under the lock and covers helpers of every event type, not
                    // only the channel list helpers being searched for.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Equals on a delegate compares target and method, so a handler built
                            // again from the same instance method still finds its helper.
                            if (((sinkHelper.m_SendChannelListEventDelegate != null) 
                                        && sinkHelper.m_SendChannelListEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // The stale count decides teardown: the value read before RemoveAt
                                // equals 1 only when this helper was the only entry.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void add_SendChannelOutEvent(_DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // The connection point may have been released by removing a handler of a different
                // event. This check reconnects before a new sink is advised.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // Advise returns the cookie through the out parameter, and it is copied into the
                // helper on the next line.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only this one delegate field is filled, which is what lets
                // remove_SendChannelOutEvent find the helper by that field.
                sinkHelper.m_SendChannelOutEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void remove_SendChannelOutEvent(_DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // On an empty list that is not null the loop below is skipped. Under the shown
                    // code the list becomes null as soon as it empties, so in practice count is at
                    // least 1 here.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Helpers created for other events have null in this field and fail
                            // the first test, so Equals is never called on a null delegate.
                            if (((sinkHelper.m_SendChannelOutEventDelegate != null) 
                                        && sinkHelper.m_SendChannelOutEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Releasing here releases the connection point itself, which all
                                // event types share.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void add_SendNetworkErrorEvent(_DLGUBaseOpenApiEvents_SendNetworkErrorEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // A network error handler added while other handlers exist reuses the stored
                // connection point rather than looking it up again.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // Every subscription costs one Advise round trip to the COM object, because each
                // handler gets its own sink.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // The parameterless handler is stored here, and SendNetworkErrorEvent invokes it
                // with no arguments.
                sinkHelper.m_SendNetworkErrorEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void remove_SendNetworkErrorEvent(_DLGUBaseOpenApiEvents_SendNetworkErrorEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // Reads the total number of advised helpers across all events; this number,
                    // not a per-event count, decides the teardown below.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Matching uses only the network error field, so the first helper
                            // holding an equal delegate is removed even if later helpers hold the
                            // same one.
                            if (((sinkHelper.m_SendNetworkErrorEventDelegate != null) 
                                        && sinkHelper.m_SendNetworkErrorEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: with [ReadyA, NetB], removing NetB reads count 2, so
                                // the connection point stays and ReadyA keeps receiving events.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void add_SendLoginResultEvent(_DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // If Init throws here, m_ConnectionPoint stays null and the next add of any event
                // tries the lookup again.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // The helper is advised before its delegate is set, so a login result event that
                // arrives during Advise is dropped by the sink's null check.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_SendLoginResultEventDelegate = value;
                // From this point the helper is in the list, and remove or Dispose can find it and
                // unadvise it with its cookie.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void remove_SendLoginResultEvent(_DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // The list is replaced with null after the last removal, so this guard also
                    // covers a remove that follows a full teardown.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // A handler that was never subscribed matches nothing, and the loop
                            // runs to the end without changing the list or calling Unadvise.
                            if (((sinkHelper.m_SendLoginResultEventDelegate != null) 
                                        && sinkHelper.m_SendLoginResultEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: adding LoginA twice gives [LoginA, LoginA]. The first
                                // remove reads count 2 and keeps the connection point; the second
                                // reads count 1 and releases it.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void add_SendCommandResultEvent(_DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // Same lazy lookup as the other add methods; command result handlers get no
                // connection point of their own.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // On success the helper is a live COM sink from this point, before its delegate is
                // assigned.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the command result field is filled, so this helper forwards that event
                // alone.
                sinkHelper.m_SendCommandResultEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void remove_SendCommandResultEvent(_DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count covers helpers of every event, so the teardown below depends on
                    // what else is subscribed, not on how many command result handlers exist.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // The null test comes first in the condition, so Equals runs only on
                            // helpers created by add_SendCommandResultEvent.
                            if (((sinkHelper.m_SendCommandResultEventDelegate != null) 
                                        && sinkHelper.m_SendCommandResultEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Nulling both fields after the release returns the provider to
                                // its starting state, and the next add runs Init again.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same sequence as add_ReadyStateChange; the helper forwards the two-string Etc event.
        /// </summary>
        public void add_SendEtcEvent(_DLGUBaseOpenApiEvents_SendEtcEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    // Init needs m_ConnectionPointContainer, which the constructor set and which
                    // no method clears, so a lookup is always possible here.
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // Two-string handlers are advised the same way as one-string ones; the sink method
                // signature is what differs, not the subscription.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_SendEtcEventDelegate = value;
                // The helper is added last, after Advise has succeeded and the cookie and delegate
                // are set.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same rules as remove_ReadyStateChange. Removing the last sink of any event type releases
        /// the shared connection point, even though other event types share it.
        /// </summary>
        public void remove_SendEtcEvent(_DLGUBaseOpenApiEvents_SendEtcEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // Snapshot of the list size under the lock. The loop below uses this value as
                    // its bound and never reads it again after a removal.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Compared with Equals on the stored delegate, so the handler passed
                            // to remove must equal the one passed to add.
                            if (((sinkHelper.m_SendEtcEventDelegate != null) 
                                        && sinkHelper.m_SendEtcEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // With count 1, the list held only this Etc helper and is now
                                // empty, so both fields go back to null.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void add_SendSMSEvent(_DLGUBaseOpenApiEvents_SendSMSEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // Adding after Dispose also reaches Init, because Dispose clears m_ConnectionPoint
                // but keeps the container.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // A failure HRESULT from Advise surfaces as an exception, and the finally block
                // still releases the lock.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // The SMS delegate is the only non-null delegate on this helper.
                sinkHelper.m_SendSMSEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void remove_SendSMSEvent(_DLGUBaseOpenApiEvents_SendSMSEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count is taken before any change, so a value of 1 later means the single
                    // remaining helper is the one being removed.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // A duplicate SMS subscription has its own helper, and only the first
                            // of the two is removed by one call.
                            if (((sinkHelper.m_SendSMSEventDelegate != null) 
                                        && sinkHelper.m_SendSMSEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Teardown runs only when a helper was found and removed; an
                                // unmatched remove leaves the connection point alone even if the
                                // list is small.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void add_SendPeerMsgEvent(_DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // Peer message handlers share the connection point, and Init runs only when none
                // is stored.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // The returned cookie identifies this sink to the connection point and is the only
                // value Unadvise accepts for it.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Stored after the cookie; the sink ignores peer message calls until this field is
                // set.
                sinkHelper.m_SendPeerMsgEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void remove_SendPeerMsgEvent(_DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // Counted across all twelve events, so removing a peer message handler tears
                    // down only when nothing else is subscribed.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Delegate equality means a lambda created again as a new delegate
                            // will not match the one originally added, unless it is the same
                            // delegate instance.
                            if (((sinkHelper.m_SendPeerMsgEventDelegate != null) 
                                        && sinkHelper.m_SendPeerMsgEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: with [PeerA], count is 1, so PeerA's removal unadvises
                                // it, releases the connection point and clears the list.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void add_SendDtmfEvent(_DLGUBaseOpenApiEvents_SendDtmfEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // The lock is already held here, so Init cannot run twice at the same time for
                // concurrent DTMF and other subscriptions.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // Each DTMF subscription is a separate Advise, so the COM source calls
                // SendDtmfEvent once per DTMF helper.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // The helper forwards DTMF strings only to this delegate and drops every other
                // event.
                sinkHelper.m_SendDtmfEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public void remove_SendDtmfEvent(_DLGUBaseOpenApiEvents_SendDtmfEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // Like every remove method, this counts all helpers, not just DTMF ones,
                    // before it searches.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Searching from index 0 removes the oldest equal DTMF subscription
                            // first.
                            if (((sinkHelper.m_SendDtmfEventDelegate != null) 
                                        && sinkHelper.m_SendDtmfEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: with [DtmfA, RingB, DtmfA], removing DtmfA takes index
                                // 0 and reads count 3, so the connection point stays for RingB and
                                // the second DtmfA.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same sequence as add_ReadyStateChange; the helper forwards the two-string command error
        /// event.
        /// </summary>
        public void add_SendCmdErrorEvent(_DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // A lookup failure in Init leaves both fields null, so this add throws and the
                // next add of any event retries.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = new _DLGUBaseOpenApiEvents_SinkHelper();
                int cookie = 0;
                // Advise runs before the delegate is set, so a command error delivered during the
                // call finds a null field and is dropped.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the command error field is set, which is the field remove_SendCmdErrorEvent
                // compares.
                sinkHelper.m_SendCmdErrorEventDelegate = value;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same rules as remove_ReadyStateChange, applied to command error handlers.
        /// </summary>
        public void remove_SendCmdErrorEvent(_DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler value)
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    // The total across all events, read once under the lock, bounds the loop
                    // below.
                    int count = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            _DLGUBaseOpenApiEvents_SinkHelper sinkHelper = ((_DLGUBaseOpenApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Helpers created for other events carry null here and are stepped
                            // over without calling Equals.
                            if (((sinkHelper.m_SendCmdErrorEventDelegate != null) 
                                        && sinkHelper.m_SendCmdErrorEventDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // The last helper of any event type releases the shared connection
                                // point here.
                                if ((count <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// The events of _DLGUBaseOpenApiEvents_Event, each handing its handler to the add_ and
        /// remove_ methods above.
        /// </summary>
        event _DLGUBaseOpenApiEvents_ReadyStateChangeEventHandler _DLGUBaseOpenApiEvents_Event.ReadyStateChange { add { this.add_ReadyStateChange(value); } remove { this.remove_ReadyStateChange(value); } }
        /// <summary>
        /// Implemented explicitly, so these events can be reached only through a
        /// _DLGUBaseOpenApiEvents_Event reference; += and -= there route to the locked add_ and
        /// remove_ methods.
        /// </summary>
        event _DLGUBaseOpenApiEvents_SendRingEventEventHandler _DLGUBaseOpenApiEvents_Event.SendRingEvent { add { this.add_SendRingEvent(value); } remove { this.remove_SendRingEvent(value); } }
        event _DLGUBaseOpenApiEvents_SendChannelListEventEventHandler _DLGUBaseOpenApiEvents_Event.SendChannelListEvent { add { this.add_SendChannelListEvent(value); } remove { this.remove_SendChannelListEvent(value); } }
        event _DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler _DLGUBaseOpenApiEvents_Event.SendChannelOutEvent { add { this.add_SendChannelOutEvent(value); } remove { this.remove_SendChannelOutEvent(value); } }
        event _DLGUBaseOpenApiEvents_SendNetworkErrorEventEventHandler _DLGUBaseOpenApiEvents_Event.SendNetworkErrorEvent { add { this.add_SendNetworkErrorEvent(value); } remove { this.remove_SendNetworkErrorEvent(value); } }
        event _DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler _DLGUBaseOpenApiEvents_Event.SendLoginResultEvent { add { this.add_SendLoginResultEvent(value); } remove { this.remove_SendLoginResultEvent(value); } }
        /// <summary>
        /// Each subscription through one of these events creates a separate COM sink, so even
        /// handlers on the same event do not share a helper.
        /// </summary>
        event _DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler _DLGUBaseOpenApiEvents_Event.SendCommandResultEvent { add { this.add_SendCommandResultEvent(value); } remove { this.remove_SendCommandResultEvent(value); } }
        event _DLGUBaseOpenApiEvents_SendEtcEventEventHandler _DLGUBaseOpenApiEvents_Event.SendEtcEvent { add { this.add_SendEtcEvent(value); } remove { this.remove_SendEtcEvent(value); } }
        event _DLGUBaseOpenApiEvents_SendSMSEventEventHandler _DLGUBaseOpenApiEvents_Event.SendSMSEvent { add { this.add_SendSMSEvent(value); } remove { this.remove_SendSMSEvent(value); } }
        event _DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler _DLGUBaseOpenApiEvents_Event.SendPeerMsgEvent { add { this.add_SendPeerMsgEvent(value); } remove { this.remove_SendPeerMsgEvent(value); } }
        event _DLGUBaseOpenApiEvents_SendDtmfEventEventHandler _DLGUBaseOpenApiEvents_Event.SendDtmfEvent { add { this.add_SendDtmfEvent(value); } remove { this.remove_SendDtmfEvent(value); } }
        /// <summary>
        /// Removal through -= follows the same first-match, single-removal rule as the remove_
        /// methods.
        /// </summary>
        event _DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler _DLGUBaseOpenApiEvents_Event.SendCmdErrorEvent { add { this.add_SendCmdErrorEvent(value); } remove { this.remove_SendCmdErrorEvent(value); } }
        
        /// <summary>
        /// The cast throws InvalidCastException if container does not implement
        /// IConnectionPointContainer. No connection point is looked up here; that waits until the
        /// first add.
        /// </summary>
        public _DLGUBaseOpenApiEvents_EventProvider(object container)
        {
            // Kept for the provider's lifetime and never released or cleared by this class, so
            // Init can look up the connection point again after any teardown.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Detaches every advised sink, releases the connection point and suppresses finalization.
        /// </summary>
        public void Dispose()
        {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // With no connection point there are no advised helpers, so a second Dispose, or
                // one before any add, only suppresses finalization.
                if ((this.m_ConnectionPoint != null)) {
                    if ((this.m_aEventSinkHelpers != null)) {
                        // Enumerates in add order and unadvises every helper, whatever event it
                        // was created for.
                        foreach (_DLGUBaseOpenApiEvents_SinkHelper sinkHelper in this.m_aEventSinkHelpers) {
                            // Each helper's saved cookie detaches exactly that sink from the
                            // connection point.
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        }
                    }
                    // After the release the stored wrapper must not be used again, so both fields
                    // are cleared before the lock is released.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    // Dispose leaves the container in place, so a later add reconnects through
                    // Init.
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
            // Runs outside the lock, after cleanup, so it executes even when there was nothing to
            // clean up.
            GC.SuppressFinalize(this);
        }
    }
}
