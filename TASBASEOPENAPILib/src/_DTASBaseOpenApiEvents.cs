using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Source (event) interface of the TAS control, the one _DTASBaseOpenApiEvents_SinkHelper
    /// implements. It follows WellaRio._DLGUBaseOpenApiEvents: the same events in the same order
    /// with the same DispIds, plus SendDownloadResult after them (112). The control's type library
    /// is not in this source, so its interface Guid is not known here: the interface carries no
    /// ComImport/Guid, and a connection point of the real control will only accept this sink once
    /// the type library's Guid (and DispIds) are set from it on Windows.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DTASBaseOpenApiEvents
    {
        // DispID: -609
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-609)]
        void ReadyStateChange();

        // DispID: 101
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(101)]
        void SendRingEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData);

        // DispID: 102
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(102)]
        void SendChannelListEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData);

        // DispID: 103
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(103)]
        void SendChannelOutEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData);

        // DispID: 104
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(104)]
        void SendNetworkErrorEvent();

        // DispID: 105
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(105)]
        void SendLoginResultEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData);

        // DispID: 106
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(106)]
        void SendCommandResultEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData);

        // DispID: 107
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(107)]
        void SendEtcEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData, [MarshalAs(UnmanagedType.BStr)] ref string extraData);

        // DispID: 108
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(108)]
        void SendSMSEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData);

        // DispID: 109
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(109)]
        void SendPeerMsgEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData);

        // DispID: 110
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(110)]
        void SendDtmfEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData);

        // DispID: 111
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(111)]
        void SendCmdErrorEvent([MarshalAs(UnmanagedType.BStr)] ref string eventData, [MarshalAs(UnmanagedType.BStr)] ref string extraData);

        // DispID: 112
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(112)]
        void SendDownloadResult([MarshalAs(UnmanagedType.BStr)] ref string eventData, [MarshalAs(UnmanagedType.BStr)] ref string extraData);
    }
}
