/*
 * Hosts a COM ActiveX control, named by a fixed class id, inside a Windows Forms form, and exposes
 * its methods and events as ordinary .NET members. AxHost creates the underlying object and then
 * calls AttachInterfaces, which casts it to the _DLGUBaseOpenApi interface and keeps it in ocx.
 * CreateSink then connects an event sink to the control's _DLGUBaseOpenApiEvents connection point,
 * and DetachSink later disconnects it. Subscribers are stored in one private delegate field per
 * event, and the internal RaiseOn methods invoke those fields. Every public method checks ocx
 * first and forwards its arguments unchanged, so a call made before the control exists, or after
 * the cast failed, throws InvalidActiveXStateException.
 */
namespace AxWellaRio
{
    /// <summary>
    /// The class id in this attribute and the string passed to the base constructor name the same
    /// COM class; keep the two identical so that creation and design-time handling refer to one
    /// control.
    /// </summary>
    [System.Windows.Forms.AxHost.ClsidAttribute("{86019f2f-2899-4c4c-a6fe-24cff7cd6d4c}")]
    [System.ComponentModel.DesignTimeVisible(true)]
    public class AxMITEZOBaseOpenApi : System.Windows.Forms.AxHost
    {
        #region Support

        /// <summary>
        /// Typed handle on the hosted COM object, set only by AttachInterfaces. It stays null until
        /// that cast succeeds, and every forwarding method tests it first; the tests cast to object
        /// so they compare the reference itself.
        /// </summary>
        private WellaRio._DLGUBaseOpenApi ocx = null;

        /// <summary>
        /// Passes the class id to AxHost, which creates the COM object from it later in the
        /// control's lifetime, not here. Registering AboutBox means AxHost's about-box request
        /// reaches AboutBox below, and that method throws if the object does not exist yet.
        /// </summary>
        public AxMITEZOBaseOpenApi() : base("86019f2f-2899-4c4c-a6fe-24cff7cd6d4c")
        {
            SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
        }

        #endregion // Support

        #region Events Forwarding

        /// <summary>
        /// Sink object created in CreateSink with a reference to this control and handed to the
        /// connection point; it stays null if CreateSink failed before assigning it.
        /// </summary>
        private AxMITEZOBaseOpenApiEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle on the connection made in CreateSink, used only by DetachSink to disconnect. It
        /// stays null when the connection could not be made.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Backing delegate for ReadyStateChange. Each event has one such field, and each field is
        /// null while the event has no subscribers, which is why every RaiseOn method tests for
        /// null before invoking.
        /// </summary>
        private System.EventHandler ReadyStateChangeEvent;
        /// <summary>
        /// Each remaining field stores the combined subscribers for one event, typed with that
        /// event's own handler delegate so handlers receive its argument object.
        /// </summary>
        private _DLGUBaseOpenApiEvents_SendRingEventEventHandler SendRingEventEvent;
        private _DLGUBaseOpenApiEvents_SendChannelListEventEventHandler SendChannelListEventEvent;
        private _DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler SendChannelOutEventEvent;
        /// <summary>
        /// Network errors use the plain EventHandler type, so subscribers get a bare EventArgs and
        /// no event-specific data.
        /// </summary>
        private System.EventHandler SendNetworkErrorEventEvent;
        private _DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler SendLoginResultEventEvent;
        private _DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler SendCommandResultEventEvent;
        private _DLGUBaseOpenApiEvents_SendEtcEventEventHandler SendEtcEventEvent;
        private _DLGUBaseOpenApiEvents_SendSMSEventEventHandler SendSMSEventEvent;
        private _DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler SendPeerMsgEventEvent;
        private _DLGUBaseOpenApiEvents_SendDtmfEventEventHandler SendDtmfEventEvent;
        private _DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler SendCmdErrorEventEvent;


        /// <summary>
        /// Hand-written accessors keep the delegate in the field so the RaiseOn methods can read
        /// it. Combine with a null field yields just the new handler, and adding the same handler
        /// twice makes it run twice. Remove takes off the last matching occurrence, sets the field
        /// back to null when none remain, and leaves it unchanged for a handler that was never
        /// added.
        /// </summary>
        public event System.EventHandler ReadyStateChange
        {
            add
            {
                ReadyStateChangeEvent = (System.EventHandler)System.Delegate.Combine(ReadyStateChangeEvent, value);
            }

            remove
            {
                ReadyStateChangeEvent = (System.EventHandler)System.Delegate.Remove(ReadyStateChangeEvent, value);
            }
        }

        /// <summary>
        /// Same accessor pattern as ReadyStateChange; the cast is needed because Delegate.Combine
        /// and Delegate.Remove return the base Delegate type.
        /// </summary>
        public event _DLGUBaseOpenApiEvents_SendRingEventEventHandler SendRingEvent
        {
            add
            {
                SendRingEventEvent = (_DLGUBaseOpenApiEvents_SendRingEventEventHandler)System.Delegate.Combine(SendRingEventEvent, value);
            }

            remove
            {
                SendRingEventEvent = (_DLGUBaseOpenApiEvents_SendRingEventEventHandler)System.Delegate.Remove(SendRingEventEvent, value);
            }
        }

        /// <summary>
        /// The cast must name this event's own handler type; a mismatched type would throw
        /// InvalidCastException when a handler is added.
        /// </summary>
        public event _DLGUBaseOpenApiEvents_SendChannelListEventEventHandler SendChannelListEvent
        {
            add
            {
                SendChannelListEventEvent = (_DLGUBaseOpenApiEvents_SendChannelListEventEventHandler)System.Delegate.Combine(SendChannelListEventEvent, value);
            }

            remove
            {
                SendChannelListEventEvent = (_DLGUBaseOpenApiEvents_SendChannelListEventEventHandler)System.Delegate.Remove(SendChannelListEventEvent, value);
            }
        }

        public event _DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler SendChannelOutEvent
        {
            add
            {
                SendChannelOutEventEvent = (_DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler)System.Delegate.Combine(SendChannelOutEventEvent, value);
            }

            remove
            {
                SendChannelOutEventEvent = (_DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler)System.Delegate.Remove(SendChannelOutEventEvent, value);
            }
        }

        /// <summary>
        /// Add and remove go through Combine and Remove as above, so unsubscribing with a different
        /// delegate instance for the same method still removes it, because delegates compare by
        /// target and method.
        /// </summary>
        public event System.EventHandler SendNetworkErrorEvent
        {
            add
            {
                SendNetworkErrorEventEvent = (System.EventHandler)System.Delegate.Combine(SendNetworkErrorEventEvent, value);
            }

            remove
            {
                SendNetworkErrorEventEvent = (System.EventHandler)System.Delegate.Remove(SendNetworkErrorEventEvent, value);
            }
        }

        /// <summary>
        /// Subscribe here before calling one of the Login methods so that no result raised while
        /// the call is in progress is missed.
        /// </summary>
        public event _DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler SendLoginResultEvent
        {
            add
            {
                SendLoginResultEventEvent = (_DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler)System.Delegate.Combine(SendLoginResultEventEvent, value);
            }

            remove
            {
                SendLoginResultEventEvent = (_DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler)System.Delegate.Remove(SendLoginResultEventEvent, value);
            }
        }

        public event _DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler SendCommandResultEvent
        {
            add
            {
                SendCommandResultEventEvent = (_DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler)System.Delegate.Combine(SendCommandResultEventEvent, value);
            }

            remove
            {
                SendCommandResultEventEvent = (_DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler)System.Delegate.Remove(SendCommandResultEventEvent, value);
            }
        }

        public event _DLGUBaseOpenApiEvents_SendEtcEventEventHandler SendEtcEvent
        {
            add
            {
                SendEtcEventEvent = (_DLGUBaseOpenApiEvents_SendEtcEventEventHandler)System.Delegate.Combine(SendEtcEventEvent, value);
            }

            remove
            {
                SendEtcEventEvent = (_DLGUBaseOpenApiEvents_SendEtcEventEventHandler)System.Delegate.Remove(SendEtcEventEvent, value);
            }
        }

        public event _DLGUBaseOpenApiEvents_SendSMSEventEventHandler SendSMSEvent
        {
            add
            {
                SendSMSEventEvent = (_DLGUBaseOpenApiEvents_SendSMSEventEventHandler)System.Delegate.Combine(SendSMSEventEvent, value);
            }

            remove
            {
                SendSMSEventEvent = (_DLGUBaseOpenApiEvents_SendSMSEventEventHandler)System.Delegate.Remove(SendSMSEventEvent, value);
            }
        }

        public event _DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler SendPeerMsgEvent
        {
            add
            {
                SendPeerMsgEventEvent = (_DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler)System.Delegate.Combine(SendPeerMsgEventEvent, value);
            }

            remove
            {
                SendPeerMsgEventEvent = (_DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler)System.Delegate.Remove(SendPeerMsgEventEvent, value);
            }
        }

        public event _DLGUBaseOpenApiEvents_SendDtmfEventEventHandler SendDtmfEvent
        {
            add
            {
                SendDtmfEventEvent = (_DLGUBaseOpenApiEvents_SendDtmfEventEventHandler)System.Delegate.Combine(SendDtmfEventEvent, value);
            }

            remove
            {
                SendDtmfEventEvent = (_DLGUBaseOpenApiEvents_SendDtmfEventEventHandler)System.Delegate.Remove(SendDtmfEventEvent, value);
            }
        }

        public event _DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler SendCmdErrorEvent
        {
            add
            {
                SendCmdErrorEventEvent = (_DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler)System.Delegate.Combine(SendCmdErrorEventEvent, value);
            }

            remove
            {
                SendCmdErrorEventEvent = (_DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler)System.Delegate.Remove(SendCmdErrorEventEvent, value);
            }
        }

        /// <summary>
        /// AxHost calls this after AttachInterfaces, so ocx is already set when the connection is
        /// made. ConnectionPointCookie looks up the connection point for the _DLGUBaseOpenApiEvents
        /// interface and registers the sink with it. If ocx is null or the control has no such
        /// connection point, the exception is caught and discarded: cookie stays null and no events
        /// will be delivered, while method calls still work.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxMITEZOBaseOpenApiEventMulticaster(this);
                cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, eventMulticaster, typeof(WellaRio._DLGUBaseOpenApiEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this when it releases the control; Disconnect ends the registration made in
        /// CreateSink. Any exception, including the one thrown when cookie was never set, is caught
        /// and discarded, so releasing the control continues.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// GetOcx returns the created COM object, and the explicit cast queries it for the
        /// _DLGUBaseOpenApi interface. If the object does not implement that interface, the cast
        /// throws, the exception is discarded, and ocx stays null, so every later method call
        /// throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                ocx = (WellaRio._DLGUBaseOpenApi)this.GetOcx();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Invokes every subscriber in the order they were added, passing the given sender and
        /// arguments through. When there are no subscribers nothing happens. An exception thrown by
        /// a handler propagates to whoever called this method, and the handlers after it do not
        /// run.
        /// </summary>
        internal void RaiseOnReadyStateChange(object sender, System.EventArgs e)
        {
            if (ReadyStateChangeEvent != null)
            {
                ReadyStateChangeEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Nothing in this class calls the RaiseOn methods; they are internal, so only code in the
        /// same assembly can raise these events.
        /// </summary>
        internal void RaiseOnSendRingEvent(object sender, _DLGUBaseOpenApiEvents_SendRingEventEvent e)
        {
            if (SendRingEventEvent != null)
            {
                SendRingEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSendChannelListEvent(object sender, _DLGUBaseOpenApiEvents_SendChannelListEventEvent e)
        {
            if (SendChannelListEventEvent != null)
            {
                SendChannelListEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSendChannelOutEvent(object sender, _DLGUBaseOpenApiEvents_SendChannelOutEventEvent e)
        {
            if (SendChannelOutEventEvent != null)
            {
                SendChannelOutEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Takes a plain EventArgs to match the EventHandler type of the field it invokes.
        /// </summary>
        internal void RaiseOnSendNetworkErrorEvent(object sender, System.EventArgs e)
        {
            if (SendNetworkErrorEventEvent != null)
            {
                SendNetworkErrorEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSendLoginResultEvent(object sender, _DLGUBaseOpenApiEvents_SendLoginResultEventEvent e)
        {
            if (SendLoginResultEventEvent != null)
            {
                SendLoginResultEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSendCommandResultEvent(object sender, _DLGUBaseOpenApiEvents_SendCommandResultEventEvent e)
        {
            if (SendCommandResultEventEvent != null)
            {
                SendCommandResultEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSendEtcEvent(object sender, _DLGUBaseOpenApiEvents_SendEtcEventEvent e)
        {
            if (SendEtcEventEvent != null)
            {
                SendEtcEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSendSMSEvent(object sender, _DLGUBaseOpenApiEvents_SendSMSEventEvent e)
        {
            if (SendSMSEventEvent != null)
            {
                SendSMSEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSendPeerMsgEvent(object sender, _DLGUBaseOpenApiEvents_SendPeerMsgEventEvent e)
        {
            if (SendPeerMsgEventEvent != null)
            {
                SendPeerMsgEventEvent(sender, e);
            }
        }
        
        internal void RaiseOnSendDtmfEvent(object sender, _DLGUBaseOpenApiEvents_SendDtmfEventEvent e)
        {
            if (SendDtmfEventEvent != null)
            {
                SendDtmfEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Same null test and invocation as the other RaiseOn methods; a handler added during the
        /// call is not run until the next raise, because the delegate read here does not change.
        /// </summary>
        internal void RaiseOnSendCmdErrorEvent(object sender, _DLGUBaseOpenApiEvents_SendCmdErrorEventEvent e)
        {
            if (SendCmdErrorEventEvent != null)
            {
                SendCmdErrorEventEvent(sender, e);
            }
        }

        #endregion // Events Forwarding

        #region Methods Invocation

        /// <summary>
        /// Pattern shared by every forwarding method below: a null ocx throws
        /// InvalidActiveXStateException carrying this method's name and MethodInvoke. Otherwise the
        /// four strings go to the control unchanged, nulls included, and the bool it returns is
        /// passed back as is. Unlike the lifecycle hooks, this method has no try block, so COM
        /// exceptions reach the caller.
        /// </summary>
        public virtual bool ConnectServer(string strAddress, string strPort, string strUserID, string strUserPwd)
        {
            if ((object)ocx == null) {
                // The literal must match the method's name so the exception reports the right
                // member; update it whenever a method is copied or renamed.
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConnectServer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool retVal = this.ocx.ConnectServer(strAddress, strPort, strUserID, strUserPwd);

            return retVal;
        }


        /// <summary>
        /// Returns nothing, so a caller gets no direct result from this call; the three strings are
        /// forwarded positionally in this order.
        /// </summary>
        public virtual void GetQStatus(string strType, string strQueue, string strPeer)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetQStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetQStatus(strType, strQueue, strPeer);
        }


        /// <summary>
        /// Requires the control to exist: before the COM object is created this throws rather than
        /// returning false.
        /// </summary>
        public virtual bool IsConnected()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsConnected", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool retVal = this.ocx.IsConnected();

            return retVal;
        }


        /// <summary>
        /// Has no arguments and returns nothing; whether a connection is actually open is not
        /// checked here, so any error comes from the control itself.
        /// </summary>
        public virtual void DisconnectServer()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisconnectServer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.DisconnectServer();
        }


        /// <summary>
        /// The number, caller id and context strings are forwarded as given, with no validation or
        /// formatting done here.
        /// </summary>
        public virtual void Click2Call(string strPhoneNum, string strCID, string strContext)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Click2Call", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.Click2Call(strPhoneNum, strCID, strContext);
        }


        /// <summary>
        /// The short argument is passed unchanged. Callers holding an int must cast, and in an
        /// unchecked context (short)40000 wraps to -25536, so range checks belong before the cast.
        /// </summary>
        public virtual void SetLogMode(short bSave)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetLogMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetLogMode(bSave);
        }


        /// <summary>
        /// Same short-argument rule as SetLogMode; any value from -32768 to 32767 reaches the
        /// control as is.
        /// </summary>
        public virtual void SetEncryption(short bUse)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetEncryption", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetEncryption(bUse);
        }


        /// <summary>
        /// Sends the command string through untouched; no escaping or length limit is applied here.
        /// </summary>
        public virtual void SendSIPCommand(string strCommand)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SendSIPCommand", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SendSIPCommand(strCommand);
        }


        /// <summary>
        /// Returns the control's bool directly. The id, password and server strings are forwarded
        /// without any change in this wrapper.
        /// </summary>
        public virtual bool LoginBySWP(string strId, string strPasswd, string strServer)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LoginBySWP", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool retVal = this.ocx.LoginBySWP(strId, strPasswd, strServer);

            return retVal;
        }


        /// <summary>
        /// The address string is passed through as is; it is not parsed or checked here.
        /// </summary>
        public virtual void SetOamServerIP(string strOamUrl)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetOamServerIP", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetOamServerIP(strOamUrl);
        }


        /// <summary>
        /// Like every forwarding method this is virtual, so a subclass can add checks around the
        /// call and then call the base method.
        /// </summary>
        public virtual void HangUp()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HangUp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.HangUp();
        }


        /// <summary>
        /// Needs no arguments; the only failure decided in this wrapper is the missing-object
        /// check.
        /// </summary>
        public virtual void Answer()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Answer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.Answer();
        }


        /// <summary>
        /// The extension string is forwarded unchanged, so formatting it correctly is the caller's
        /// job.
        /// </summary>
        public virtual void Transfer(string strExten)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Transfer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.Transfer(strExten);
        }


        /// <summary>
        /// Takes one extension string; AtXferCID below takes an extra caller-id string and
        /// otherwise forwards in the same way.
        /// </summary>
        public virtual void AtXfer(string strExten)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AtXfer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.AtXfer(strExten);
        }


        /// <summary>
        /// Both strings are forwarded in the order extension, then caller id.
        /// </summary>
        public virtual void AtXferCID(string strExten, string strCID)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AtXferCID", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.AtXferCID(strExten, strCID);
        }


        /// <summary>
        /// Returns the control's bool unchanged, with the same three string arguments as LoginBySWP
        /// and LoginByAdmin.
        /// </summary>
        public virtual bool LoginServer(string strId, string strPasswd, string strServer)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LoginServer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool retVal = this.ocx.LoginServer(strId, strPasswd, strServer);

            return retVal;
        }


        /// <summary>
        /// Takes no argument, unlike SetEncryption, which passes a short flag.
        /// </summary>
        public virtual void SetSeedEncryption()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetSeedEncryption", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetSeedEncryption();
        }


        /// <summary>
        /// The four strings keep their order; swapping caller1 and caller2 at the call site swaps
        /// them for the control as well.
        /// </summary>
        public virtual void RemoteCall(string caller1, string callerId, string caller2, string context)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RemoteCall", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.RemoteCall(caller1, callerId, caller2, context);
        }


        /// <summary>
        /// The single type string is forwarded without being checked against any list of accepted
        /// values.
        /// </summary>
        public virtual void GetSettingInfo(string strType)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSettingInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetSettingInfo(strType);
        }


        /// <summary>
        /// Agent id first, status second; both are forwarded as given.
        /// </summary>
        public virtual void SetAgentStatus(string agentID, string agentStatus)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetAgentStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetAgentStatus(agentID, agentStatus);
        }


        /// <summary>
        /// Extension first, then queue; QueueLogout takes the same pair in the same order.
        /// </summary>
        public virtual void QueueLogin(string strExten, string strQueue)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("QueueLogin", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.QueueLogin(strExten, strQueue);
        }


        /// <summary>
        /// Mirrors QueueLogin with the same argument order.
        /// </summary>
        public virtual void QueueLogout(string strExten, string strQueue)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("QueueLogout", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.QueueLogout(strExten, strQueue);
        }


        /// <summary>
        /// All four values, including the paused and state flags, travel as strings, so the caller
        /// decides their text form.
        /// </summary>
        public virtual void QueueStatus(string strExten, string strQueue, string strPaused, string strState)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("QueueStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.QueueStatus(strExten, strQueue, strPaused, strState);
        }


        /// <summary>
        /// No argument is taken; HangUpChannel below names the channel explicitly.
        /// </summary>
        public virtual void HangUpDst()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HangUpDst", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.HangUpDst();
        }


        /// <summary>
        /// The channel string is forwarded unchanged.
        /// </summary>
        public virtual void HangUpChannel(string strChannel)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HangUpChannel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.HangUpChannel(strChannel);
        }


        /// <summary>
        /// The short argument follows the rule in SetLogMode: for example, 30 arrives as 30, and
        /// values above 32767 cannot be expressed without wrapping.
        /// </summary>
        public virtual void SetHeartBeat(short nTime)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetHeartBeat", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetHeartBeat(nTime);
        }


        /// <summary>
        /// Extension and mode strings are forwarded in this order.
        /// </summary>
        public virtual void SpyExten(string strExten, string strMode)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpyExten", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SpyExten(strExten, strMode);
        }


        /// <summary>
        /// Six strings forwarded positionally; the start and end times are strings here, so their
        /// format is not checked by this wrapper.
        /// </summary>
        public virtual void SetForward(string strUse, string strForwardType, string strForwardCall, string forwardTimeStart, string forwardTimeEnd, string forwardEtc)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetForward", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetForward(strUse, strForwardType, strForwardCall, forwardTimeStart, forwardTimeEnd, forwardEtc);
        }


        /// <summary>
        /// StartRecord and StopRecord forward independently; this wrapper keeps no state that
        /// requires them to be called in pairs.
        /// </summary>
        public virtual void StartRecord()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StartRecord", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.StartRecord();
        }


        /// <summary>
        /// A stop call is forwarded even if no start preceded it.
        /// </summary>
        public virtual void StopRecord()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StopRecord", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.StopRecord();
        }


        /// <summary>
        /// Same four-string shape as SendPeerMsg, and forwarded in the same way.
        /// </summary>
        public virtual void SendSMS(string strType, string strInfo, string strPeers, string strMsg)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SendSMS", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SendSMS(strType, strInfo, strPeers, strMsg);
        }


        /// <summary>
        /// A type/value pair forwarded as given.
        /// </summary>
        public virtual void SetUserInfo(string strType, string strValue)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetUserInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetUserInfo(strType, strValue);
        }


        /// <summary>
        /// The peer string is forwarded unchanged.
        /// </summary>
        public virtual void GetPeerInfo(string strPeer)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPeerInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetPeerInfo(strPeer);
        }


        /// <summary>
        /// Five strings are forwarded in order; the start and end strings are passed as text, not
        /// parsed as dates here.
        /// </summary>
        public virtual void GetCallHistory(string strSearchCat, string strInOut, string strStart, string strEnd, string strSearch)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCallHistory", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetCallHistory(strSearchCat, strInOut, strStart, strEnd, strSearch);
        }


        /// <summary>
        /// Hold and Unhold keep no state here, so calling either twice forwards twice.
        /// </summary>
        public virtual void Hold()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Hold", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.Hold();
        }


        /// <summary>
        /// Forwarded even when no hold is in effect.
        /// </summary>
        public virtual void Unhold()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Unhold", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.Unhold();
        }


        /// <summary>
        /// One string argument, forwarded as is.
        /// </summary>
        public virtual void Pickup(string strPickup)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Pickup", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.Pickup(strPickup);
        }


        /// <summary>
        /// Same arguments as ConnectServer but returns void, so this method passes back no success
        /// flag.
        /// </summary>
        public virtual void EncConnectServer(string strAddress, string strPort, string strUserID, string strUserPwd)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EncConnectServer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.EncConnectServer(strAddress, strPort, strUserID, strUserPwd);
        }


        /// <summary>
        /// Returns void, so this method hands no value back to the caller.
        /// </summary>
        public virtual void GetEncStr(string commonstr)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetEncStr", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetEncStr(commonstr);
        }


        /// <summary>
        /// The short argument follows the same range rule as SetHeartBeat.
        /// </summary>
        public virtual void SetAutoReconnect(short nTime)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetAutoReconnect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetAutoReconnect(nTime);
        }


        /// <summary>
        /// Argument order matches SendSMS: type, info, peers, message.
        /// </summary>
        public virtual void SendPeerMsg(string strType, string strInfo, string strPeers, string strMsg)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SendPeerMsg", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SendPeerMsg(strType, strInfo, strPeers, strMsg);
        }


        /// <summary>
        /// The room string is forwarded unchanged.
        /// </summary>
        public virtual void RedirectConference(string room)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RedirectConference", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.RedirectConference(room);
        }


        /// <summary>
        /// Room first, then peers, both passed as single strings.
        /// </summary>
        public virtual void InviteConference(string room, string strPeers)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InviteConference", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.InviteConference(room, strPeers);
        }


        /// <summary>
        /// Room and channels are passed as single strings; any list inside them is left for the
        /// control to read.
        /// </summary>
        public virtual void RemoveConference(string room, string channels)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RemoveConference", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.RemoveConference(room, channels);
        }


        /// <summary>
        /// The room string is forwarded unchanged.
        /// </summary>
        public virtual void JoinConference(string room)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("JoinConference", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.JoinConference(room);
        }


        /// <summary>
        /// Peers first, then room, the reverse of the order in InviteConference.
        /// </summary>
        public virtual void GetStatusPeers(string strPeers, string room)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetStatusPeers", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetStatusPeers(strPeers, room);
        }


        /// <summary>
        /// The digit length travels as a string, not a number, so no numeric range is checked here.
        /// </summary>
        public virtual void GetBlindDtmf(string strSound, string digitLen)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBlindDtmf", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetBlindDtmf(strSound, digitLen);
        }


        /// <summary>
        /// Four strings forwarded in order; the date strings are not checked here.
        /// </summary>
        public virtual void GetRecordList(string strInOut, string strStart, string strEnd, string strSearch)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetRecordList", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetRecordList(strInOut, strStart, strEnd, strSearch);
        }


        /// <summary>
        /// Same room-then-peers order as InviteConference.
        /// </summary>
        public virtual void CallWithConference(string room, string strPeers)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallWithConference", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.CallWithConference(room, strPeers);
        }


        /// <summary>
        /// Eleven strings forwarded positionally; a shifted argument at the call site silently
        /// lands in the wrong field, since all have the same type.
        /// </summary>
        public virtual void MagAddrList(string cmd, string keyidx, string grpname, string pname, string telnum1, string telnum2, string telnum3, string telnum4, string telnum5, string defnum, string memo)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MagAddrList", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.MagAddrList(cmd, keyidx, grpname, pname, telnum1, telnum2, telnum3, telnum4, telnum5, defnum, memo);
        }


        /// <summary>
        /// Name, value and option strings are forwarded in this order.
        /// </summary>
        public virtual void SetVarInfo(string varName, string varValue, string strOption)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetVarInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetVarInfo(varName, varValue, strOption);
        }


        /// <summary>
        /// Returns void, so this method passes no value back to the caller.
        /// </summary>
        public virtual void GetVarInfo(string varName)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetVarInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetVarInfo(varName);
        }


        /// <summary>
        /// Returns the control's bool unchanged, like the other Login methods.
        /// </summary>
        public virtual bool LoginByAdmin(string strId, string strPasswd, string strServer)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LoginByAdmin", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool retVal = this.ocx.LoginByAdmin(strId, strPasswd, strServer);

            return retVal;
        }


        /// <summary>
        /// The room string is forwarded unchanged.
        /// </summary>
        public virtual void GetConfMemberList(string strRoom)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetConfMemberList", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.GetConfMemberList(strRoom);
        }


        /// <summary>
        /// The mode string is forwarded without checking.
        /// </summary>
        public virtual void SetLoginType(string strMode)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetLoginType", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.SetLoginType(strMode);
        }


        /// <summary>
        /// Same signature and bool pass-through as LoginBySWP.
        /// </summary>
        public virtual bool LoginBySWPMULTI(string strId, string strPasswd, string strServer)
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LoginBySWPMULTI", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            bool retVal = this.ocx.LoginBySWPMULTI(strId, strPasswd, strServer);

            return retVal;
        }


        /// <summary>
        /// Registered as the about-box delegate in the constructor; like the other forwarding
        /// methods, it throws if the COM object has not been created.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((object)ocx == null) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }

            this.ocx.AboutBox();
        }

        #endregion // Methods Invocation

    } // End of AxMITEZOBaseOpenApi Class

} // End of Namespace
