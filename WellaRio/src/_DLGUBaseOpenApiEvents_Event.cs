/*
 * Exposes the control's twelve events as .NET events, one delegate type per event, so a caller
 * attaches handlers with += on any MITEZOBaseOpenApi reference, since that coclass interface
 * inherits this one. TASBASEOPENAPILib._DTASBaseOpenApiEvents declares these same events in this
 * order and adds SendDownloadResult after SendCmdErrorEvent.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    /// <summary>
    /// The events of the control as .NET events. ComEventInterface routes each add/remove through
    /// _DLGUBaseOpenApiEvents_EventProvider, which advises a sink helper on the control's
    /// connection point for _DLGUBaseOpenApiEvents.
    /// </summary>
    [ComEventInterface(typeof(_DLGUBaseOpenApiEvents), typeof(_DLGUBaseOpenApiEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DLGUBaseOpenApiEvents_Event
    {
        event _DLGUBaseOpenApiEvents_ReadyStateChangeEventHandler ReadyStateChange;
        event _DLGUBaseOpenApiEvents_SendRingEventEventHandler SendRingEvent;
        event _DLGUBaseOpenApiEvents_SendChannelListEventEventHandler SendChannelListEvent;
        event _DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler SendChannelOutEvent;
        event _DLGUBaseOpenApiEvents_SendNetworkErrorEventEventHandler SendNetworkErrorEvent;
        event _DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler SendLoginResultEvent;
        event _DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler SendCommandResultEvent;
        event _DLGUBaseOpenApiEvents_SendEtcEventEventHandler SendEtcEvent;
        event _DLGUBaseOpenApiEvents_SendSMSEventEventHandler SendSMSEvent;
        event _DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler SendPeerMsgEvent;
        event _DLGUBaseOpenApiEvents_SendDtmfEventEventHandler SendDtmfEvent;
        event _DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler SendCmdErrorEvent;
    }
}
