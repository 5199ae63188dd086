/*
 * Forwards each callback of the _DTASBaseOpenApiEvents interface to a matching public delegate
 * field, and does nothing when that field is null. Each method checks only its own field, so
 * handlers can be attached to some events and not to others. String arguments pass by ref straight
 * through, so a handler that assigns to them changes the values the caller sees once the call
 * returns. The internal constructor sets every field to null, so only code in this assembly can
 * create the helper before it sets the delegates it needs.
 */
namespace TASBASEOPENAPILib 
{
   /// <summary>
   /// ClassInterfaceType.None means COM gets no generated class interface, so callers reach these
   /// methods only through the implemented event interface; FHidden hides the type in type library
   /// browsers.
   /// </summary>
   [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
   public sealed class _DTASBaseOpenApiEvents_SinkHelper : _DTASBaseOpenApiEvents 
   {
      /// <summary>
      /// Each delegate field maps to one interface method of the same base name; null means no
      /// handler, and that event is dropped.
      /// </summary>
      public _DTASBaseOpenApiEvents_ReadyStateChangeEventHandler m_ReadyStateChangeDelegate;
      public _DTASBaseOpenApiEvents_SendRingEventEventHandler m_SendRingEventDelegate;
      public _DTASBaseOpenApiEvents_SendChannelListEventEventHandler m_SendChannelListEventDelegate;
      public _DTASBaseOpenApiEvents_SendChannelOutEventEventHandler m_SendChannelOutEventDelegate;
      public _DTASBaseOpenApiEvents_SendNetworkErrorEventEventHandler m_SendNetworkErrorEventDelegate;
      public _DTASBaseOpenApiEvents_SendLoginResultEventEventHandler m_SendLoginResultEventDelegate;
      public _DTASBaseOpenApiEvents_SendCommandResultEventEventHandler m_SendCommandResultEventDelegate;
      public _DTASBaseOpenApiEvents_SendEtcEventEventHandler m_SendEtcEventDelegate;
      public _DTASBaseOpenApiEvents_SendSMSEventEventHandler m_SendSMSEventDelegate;
      public _DTASBaseOpenApiEvents_SendPeerMsgEventEventHandler m_SendPeerMsgEventDelegate;
      public _DTASBaseOpenApiEvents_SendDtmfEventEventHandler m_SendDtmfEventDelegate;
      public _DTASBaseOpenApiEvents_SendCmdErrorEventEventHandler m_SendCmdErrorEventDelegate;
      public _DTASBaseOpenApiEvents_SendDownloadResultEventHandler m_SendDownloadResultDelegate;
      /// <summary>
      /// Starts at zero in the constructor and is neither read nor changed by any method of this
      /// class.
      /// </summary>
      public int m_dwCookie;

      /// <summary>
      /// The null check matters because invoking a null delegate throws NullReferenceException, so
      /// an event with no handler would otherwise throw back into whoever raised it.
      /// </summary>
      public void ReadyStateChange()
      {
         if (this.m_ReadyStateChangeDelegate != null)
         {
            this.m_ReadyStateChangeDelegate();
            return;
         }
         return;
      }

      /// <summary>
      /// The ref passes the caller's storage on to the handler: if the handler sets eventData to
      /// "x", the caller's variable holds "x" after this returns.
      /// </summary>
      public void SendRingEvent(ref string eventData)
      {
         if (this.m_SendRingEventDelegate != null)
         {
            this.m_SendRingEventDelegate(ref eventData);
            return;
         }
         return;
      }

      public void SendChannelListEvent(ref string eventData)
      {
         if (this.m_SendChannelListEventDelegate != null)
         {
            this.m_SendChannelListEventDelegate(ref eventData);
            return;
         }
         return;
      }

      public void SendChannelOutEvent(ref string eventData)
      {
         if (this.m_SendChannelOutEventDelegate != null)
         {
            this.m_SendChannelOutEventDelegate(ref eventData);
            return;
         }
         return;
      }

      /// <summary>
      /// Takes no arguments, so a handler learns only that the event occurred and gets no data with
      /// it.
      /// </summary>
      public void SendNetworkErrorEvent()
      {
         if (this.m_SendNetworkErrorEventDelegate != null)
         {
            this.m_SendNetworkErrorEventDelegate();
            return;
         }
         return;
      }

      public void SendLoginResultEvent(ref string eventData)
      {
         if (this.m_SendLoginResultEventDelegate != null)
         {
            this.m_SendLoginResultEventDelegate(ref eventData);
            return;
         }
         return;
      }

      public void SendCommandResultEvent(ref string eventData)
      {
         if (this.m_SendCommandResultEventDelegate != null)
         {
            this.m_SendCommandResultEventDelegate(ref eventData);
            return;
         }
         return;
      }

      /// <summary>
      /// Both strings go through by ref in the same order, so the delegate's first parameter always
      /// receives eventData and its second extraData.
      /// </summary>
      public void SendEtcEvent(ref string eventData, ref string extraData)
      {
         if (this.m_SendEtcEventDelegate != null)
         {
            this.m_SendEtcEventDelegate(ref eventData, ref extraData);
            return;
         }
         return;
      }

      public void SendSMSEvent(ref string eventData)
      {
         if (this.m_SendSMSEventDelegate != null)
         {
            this.m_SendSMSEventDelegate(ref eventData);
            return;
         }
         return;
      }

      public void SendPeerMsgEvent(ref string eventData)
      {
         if (this.m_SendPeerMsgEventDelegate != null)
         {
            this.m_SendPeerMsgEventDelegate(ref eventData);
            return;
         }
         return;
      }

      public void SendDtmfEvent(ref string eventData)
      {
         if (this.m_SendDtmfEventDelegate != null)
         {
            this.m_SendDtmfEventDelegate(ref eventData);
            return;
         }
         return;
      }

      /// <summary>
      /// Follows the same two-string pattern as SendEtcEvent, with eventData first and extraData
      /// second.
      /// </summary>
      public void SendCmdErrorEvent(ref string eventData, ref string extraData)
      {
         if (this.m_SendCmdErrorEventDelegate != null)
         {
            this.m_SendCmdErrorEventDelegate(ref eventData, ref extraData);
            return;
         }
         return;
      }

      /// <summary>
      /// Also two strings by ref; with no handler set, both values come back to the caller
      /// unchanged.
      /// </summary>
      public void SendDownloadResult(ref string eventData, ref string extraData)
      {
         if (this.m_SendDownloadResultDelegate != null)
         {
            this.m_SendDownloadResultDelegate(ref eventData, ref extraData);
            return;
         }
         return;
      }

      /// <summary>
      /// Setting every delegate to null and the cookie to zero repeats the default values fields
      /// already get, so a new helper drops every event until a delegate is assigned.
      /// </summary>
      internal _DTASBaseOpenApiEvents_SinkHelper()
      {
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
         this.m_SendDownloadResultDelegate = null;
      }
   }
}
