using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace WellaRio
{
    // TypeLibType: 4096
    [ComImport]
    [Guid("97B495AF-FF42-46BF-9C8A-16D97650701D")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DLGUBaseOpenApiEvents
    {
        // DispID: -609
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-609)]
        void ReadyStateChange();

        // DispID: 101
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(101)]
        void SendRingEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrRingEvent);

        // DispID: 102
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(102)]
        void SendChannelListEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrChannelList);

        // DispID: 103
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(103)]
        void SendChannelOutEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrChannelOut);

        // DispID: 104
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(104)]
        void SendNetworkErrorEvent();

        // DispID: 105
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(105)]
        void SendLoginResultEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrLoginResult);

        // DispID: 106
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(106)]
        void SendCommandResultEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrCommandResult);

        // DispID: 107
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(107)]
        void SendEtcEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrEventName, [MarshalAs(UnmanagedType.BStr)] ref string bstrEventValue);

        // DispID: 108
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(108)]
        void SendSMSEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrSMSValue);

        // DispID: 109
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(109)]
        void SendPeerMsgEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrMsgValue);

        // DispID: 110
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(110)]
        void SendDtmfEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrMsgValue);

        // DispID: 111
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(111)]
        void SendCmdErrorEvent([MarshalAs(UnmanagedType.BStr)] ref string bstrEventName, [MarshalAs(UnmanagedType.BStr)] ref string bstrMsgValue);
    }
}
