/*
 * Turns callbacks from the COM event interface WellaRio._DLGUBaseOpenApiEvents into calls on a
 * parent AxMITEZOBaseOpenApi object. For each callback, the multicaster wraps the incoming strings
 * in a small event object with public fields, passes the parent and that object to the parent's
 * matching RaiseOn method, and then copies the fields back into the callback's ref parameters.
 * Handlers can therefore change a value by assigning to the field. Callbacks with no arguments
 * pass a fresh System.EventArgs and return nothing. Each delegate takes the sender and one of
 * these event objects.
 */
using System;
using System.Windows.Forms;
#pragma warning disable 108
namespace AxWellaRio {
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendRingEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendRingEventEvent {
        
        /// <summary>
        /// This field is public and writable. Whatever a handler leaves here is copied back into
        /// the caller's ref string by SendRingEvent once the parent's raise call returns.
        /// </summary>
        public string bstrRingEvent;
        
        /// <summary>
        /// Stores the value as given with no checks, so null and empty strings reach handlers
        /// unchanged.
        /// </summary>
        public _DLGUBaseOpenApiEvents_SendRingEventEvent(string bstrRingEvent) {
            this.bstrRingEvent = bstrRingEvent;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendChannelListEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendChannelListEventEvent {
        
        /// <summary>
        /// The same copy-back rule applies: SendChannelListEvent writes this field back to its ref
        /// parameter after handlers run.
        /// </summary>
        public string bstrChannelList;
        
        public _DLGUBaseOpenApiEvents_SendChannelListEventEvent(string bstrChannelList) {
            this.bstrChannelList = bstrChannelList;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendChannelOutEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendChannelOutEventEvent {
        
        /// <summary>
        /// SendChannelOutEvent reads this field after raising and writes it into its ref argument.
        /// </summary>
        public string bstrChannelOut;
        
        public _DLGUBaseOpenApiEvents_SendChannelOutEventEvent(string bstrChannelOut) {
            this.bstrChannelOut = bstrChannelOut;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendLoginResultEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendLoginResultEventEvent {
        
        /// <summary>
        /// After the raise call, SendLoginResultEvent copies this field back into its ref argument,
        /// so handlers can replace it.
        /// </summary>
        public string bstrLoginResult;
        
        public _DLGUBaseOpenApiEvents_SendLoginResultEventEvent(string bstrLoginResult) {
            this.bstrLoginResult = bstrLoginResult;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendCommandResultEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendCommandResultEventEvent {
        
        /// <summary>
        /// A handler may overwrite this field. SendCommandResultEvent returns the final value
        /// through its ref parameter.
        /// </summary>
        public string bstrCommandResult;
        
        public _DLGUBaseOpenApiEvents_SendCommandResultEventEvent(string bstrCommandResult) {
            this.bstrCommandResult = bstrCommandResult;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendEtcEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendEtcEventEvent {
        
        /// <summary>
        /// This is one of two fields that are copied back on their own. A handler may change the
        /// name, the value, both or neither.
        /// </summary>
        public string bstrEventName;
        
        /// <summary>
        /// SendEtcEvent writes this back after the event name.
        /// </summary>
        public string bstrEventValue;
        
        public _DLGUBaseOpenApiEvents_SendEtcEventEvent(string bstrEventName, string bstrEventValue) {
            this.bstrEventName = bstrEventName;
            this.bstrEventValue = bstrEventValue;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendSMSEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendSMSEventEvent {
        
        /// <summary>
        /// SendSMSEvent copies this into its ref argument after handlers run.
        /// </summary>
        public string bstrSMSValue;
        
        public _DLGUBaseOpenApiEvents_SendSMSEventEvent(string bstrSMSValue) {
            this.bstrSMSValue = bstrSMSValue;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendPeerMsgEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendPeerMsgEventEvent {
        
        /// <summary>
        /// Handlers can rewrite this. SendPeerMsgEvent copies it back to its ref parameter.
        /// </summary>
        public string bstrMsgValue;
        
        public _DLGUBaseOpenApiEvents_SendPeerMsgEventEvent(string bstrMsgValue) {
            this.bstrMsgValue = bstrMsgValue;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendDtmfEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendDtmfEventEvent {
        
        /// <summary>
        /// The field name matches the peer-message class, but this is a separate type, so a handler
        /// written for one cannot be attached to the other.
        /// </summary>
        public string bstrMsgValue;
        
        public _DLGUBaseOpenApiEvents_SendDtmfEventEvent(string bstrMsgValue) {
            this.bstrMsgValue = bstrMsgValue;
        }
    }


    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendCmdErrorEventEvent
    ///</summary>
    public class _DLGUBaseOpenApiEvents_SendCmdErrorEventEvent {
        
        /// <summary>
        /// Like the two-string class above, both fields are written back one after the other by
        /// SendCmdErrorEvent.
        /// </summary>
        public string bstrEventName;
        
        public string bstrMsgValue;
        
        public _DLGUBaseOpenApiEvents_SendCmdErrorEventEvent(string bstrEventName, string bstrMsgValue) {
            this.bstrEventName = bstrEventName;
            this.bstrMsgValue = bstrMsgValue;
        }
    }
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendChannelListEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendChannelListEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendChannelListEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendChannelOutEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendCmdErrorEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendCommandResultEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendDtmfEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendDtmfEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendDtmfEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendEtcEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendEtcEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendEtcEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendLoginResultEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendPeerMsgEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendRingEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendRingEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendRingEventEvent e);
    
    /// <summary>
    ///_DLGUBaseOpenApiEvents_SendSMSEventEventHandler
    ///</summary>
    public delegate void _DLGUBaseOpenApiEvents_SendSMSEventEventHandler(object sender, _DLGUBaseOpenApiEvents_SendSMSEventEvent e);

    /// <summary>
    /// With ClassInterfaceType.None, COM gets no class interface for this type and reaches it only
    /// through the interfaces it implements, here _DLGUBaseOpenApiEvents.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxMITEZOBaseOpenApiEventMulticaster : WellaRio._DLGUBaseOpenApiEvents {
        /// <summary>
        /// This is set once by the constructor and never reassigned. Every callback is forwarded to
        /// this one object, so a null parent makes each callback throw at its raise call.
        /// </summary>
        private AxMITEZOBaseOpenApi parent;
        public AxMITEZOBaseOpenApiEventMulticaster(AxMITEZOBaseOpenApi parent) {
            this.parent = parent;
        }
        /// <summary>
        /// Nothing comes back to the caller: a new empty EventArgs is built for each call and
        /// discarded afterwards.
        /// </summary>
        public virtual void ReadyStateChange() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnReadyStateChange(parent, e);
        }
        /// <summary>
        /// Wrap, raise, copy back. For example, if the caller passes "A" and a handler sets
        /// e.bstrRingEvent to "B", the caller's variable holds "B" on return. If no handler touches
        /// the field, the same string is written back.
        /// </summary>
        public virtual void SendRingEvent(ref string bstrRingEvent) {
            _DLGUBaseOpenApiEvents_SendRingEventEvent e = new _DLGUBaseOpenApiEvents_SendRingEventEvent(bstrRingEvent);
            parent.RaiseOnSendRingEvent(parent, e);
            // This must run after the raise call, or handler edits would be lost. If the raise
            // call throws, this line is skipped and the ref argument keeps its original value.
            bstrRingEvent = e.bstrRingEvent;
        }
        public virtual void SendChannelListEvent(ref string bstrChannelList) {
            _DLGUBaseOpenApiEvents_SendChannelListEventEvent e = new _DLGUBaseOpenApiEvents_SendChannelListEventEvent(bstrChannelList);
            parent.RaiseOnSendChannelListEvent(parent, e);
            // Copies back any replacement made by handlers, in the same order as SendRingEvent.
            bstrChannelList = e.bstrChannelList;
        }
        public virtual void SendChannelOutEvent(ref string bstrChannelOut) {
            _DLGUBaseOpenApiEvents_SendChannelOutEventEvent e = new _DLGUBaseOpenApiEvents_SendChannelOutEventEvent(bstrChannelOut);
            parent.RaiseOnSendChannelOutEvent(parent, e);
            // The copy-back follows the raise call, as in the other one-string callbacks.
            bstrChannelOut = e.bstrChannelOut;
        }
        /// <summary>
        /// Like ReadyStateChange, this callback carries no data, so only an empty EventArgs is
        /// raised and nothing is written back.
        /// </summary>
        public virtual void SendNetworkErrorEvent() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnSendNetworkErrorEvent(parent, e);
        }
        public virtual void SendLoginResultEvent(ref string bstrLoginResult) {
            _DLGUBaseOpenApiEvents_SendLoginResultEventEvent e = new _DLGUBaseOpenApiEvents_SendLoginResultEventEvent(bstrLoginResult);
            parent.RaiseOnSendLoginResultEvent(parent, e);
            // Handlers' edits to the login result reach the caller only through this assignment.
            bstrLoginResult = e.bstrLoginResult;
        }
        public virtual void SendCommandResultEvent(ref string bstrCommandResult) {
            _DLGUBaseOpenApiEvents_SendCommandResultEventEvent e = new _DLGUBaseOpenApiEvents_SendCommandResultEventEvent(bstrCommandResult);
            parent.RaiseOnSendCommandResultEvent(parent, e);
            // Returns the possibly changed command result through the ref parameter.
            bstrCommandResult = e.bstrCommandResult;
        }
        /// <summary>
        /// This callback takes two ref strings. Both go into one event object, and both are
        /// restored from it after the single raise call.
        /// </summary>
        public virtual void SendEtcEvent(ref string bstrEventName, ref string bstrEventValue) {
            _DLGUBaseOpenApiEvents_SendEtcEventEvent e = new _DLGUBaseOpenApiEvents_SendEtcEventEvent(bstrEventName, bstrEventValue);
            parent.RaiseOnSendEtcEvent(parent, e);
            // The name is written back first, then the value. Each comes from its own field, so
            // changing one leaves the other as the handler left it.
            bstrEventName = e.bstrEventName;
            bstrEventValue = e.bstrEventValue;
        }
        public virtual void SendSMSEvent(ref string bstrSMSValue) {
            _DLGUBaseOpenApiEvents_SendSMSEventEvent e = new _DLGUBaseOpenApiEvents_SendSMSEventEvent(bstrSMSValue);
            parent.RaiseOnSendSMSEvent(parent, e);
            // Writes the final SMS value back to the caller after handlers run.
            bstrSMSValue = e.bstrSMSValue;
        }
        public virtual void SendPeerMsgEvent(ref string bstrMsgValue) {
            _DLGUBaseOpenApiEvents_SendPeerMsgEventEvent e = new _DLGUBaseOpenApiEvents_SendPeerMsgEventEvent(bstrMsgValue);
            parent.RaiseOnSendPeerMsgEvent(parent, e);
            // Returns whatever handlers left in the field, which is the original string if none
            // changed it.
            bstrMsgValue = e.bstrMsgValue;
        }
        public virtual void SendDtmfEvent(ref string bstrMsgValue) {
            _DLGUBaseOpenApiEvents_SendDtmfEventEvent e = new _DLGUBaseOpenApiEvents_SendDtmfEventEvent(bstrMsgValue);
            parent.RaiseOnSendDtmfEvent(parent, e);
            // Copies back from the DTMF event object, not the peer-message one, even though the
            // parameter names match.
            bstrMsgValue = e.bstrMsgValue;
        }
        /// <summary>
        /// This follows the same two-string pattern as SendEtcEvent, with a name and a message
        /// value. One raise call, then two copy-backs.
        /// </summary>
        public virtual void SendCmdErrorEvent(ref string bstrEventName, ref string bstrMsgValue) {
            _DLGUBaseOpenApiEvents_SendCmdErrorEventEvent e = new _DLGUBaseOpenApiEvents_SendCmdErrorEventEvent(bstrEventName, bstrMsgValue);
            parent.RaiseOnSendCmdErrorEvent(parent, e);
            bstrEventName = e.bstrEventName;
            // The message is copied back after the name. An exception in the raise call skips both
            // assignments.
            bstrMsgValue = e.bstrMsgValue;
        }
    }
}
#pragma warning restore 108
