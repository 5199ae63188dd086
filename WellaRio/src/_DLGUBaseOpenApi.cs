/*
 * Declares the managed view of a COM dispatch interface for a telephony control: connecting and
 * logging in to a server, placing, answering, transferring, holding and ending calls, and handling
 * queues, conferences, forwarding, recording, messages and settings. No member has a managed body.
 * The runtime sends each call through IDispatch::Invoke under the member's DispId and marshals
 * every string argument as a BSTR. Only ConnectServer, IsConnected and the four login methods
 * return a value, a bool. Every other member returns nothing, so any data it requests never comes
 * back through its own call.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace WellaRio
{
	/// <summary>
	/// The Guid must equal the interface identifier the COM component registers, or the cast from
	/// the COM object fails. TypeLibType 4112 combines the FHidden (16) and FDispatchable (4096)
	/// flags. InterfaceIsIDispatch makes every call late bound by DispId rather than by vtable
	/// slot, so the order of members here does not matter but each DispId must match the
	/// component's.
	/// </summary>
	[Guid("E60D1AD8-D1F8-4AB8-B55F-3F0436800D62")]
	[TypeLibType(4112)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[ComImport]
	public interface _DLGUBaseOpenApi
	{
		/// <summary>
		/// Every member carries the same MethodImpl flags, which tell the runtime to supply the
		/// body and keep the signature exactly as declared. Address and port both travel as
		/// strings, so nothing on the managed side checks that the port is numeric. The bool result
		/// is the component's own answer to the connect request.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool ConnectServer([MarshalAs(UnmanagedType.BStr)] string strAddress, [MarshalAs(UnmanagedType.BStr)] string strPort, [MarshalAs(UnmanagedType.BStr)] string strUserID, [MarshalAs(UnmanagedType.BStr)] string strUserPwd);

		/// <summary>
		/// Returns void, so the queue status it asks for never reaches the caller as a return value
		/// from this call.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(2)]
		void GetQStatus([MarshalAs(UnmanagedType.BStr)] string strType, [MarshalAs(UnmanagedType.BStr)] string strQueue, [MarshalAs(UnmanagedType.BStr)] string strPeer);

		/// <summary>
		/// Takes no arguments and reports the connection state as a bool. Nothing in this interface
		/// forces a caller to check it before issuing call commands.
		/// </summary>
		[DispId(3)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool IsConnected();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(4)]
		void DisconnectServer();

		/// <summary>
		/// Three strings are passed in positional order through Invoke. Swapping the phone number
		/// and the CID argument compiles and marshals without error.
		/// </summary>
		[DispId(5)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void Click2Call([MarshalAs(UnmanagedType.BStr)] string strPhoneNum, [MarshalAs(UnmanagedType.BStr)] string strCID, [MarshalAs(UnmanagedType.BStr)] string strContext);

		/// <summary>
		/// The parameter is a 16-bit short, not a bool, despite its prefix, so callers pass a
		/// number. Which numbers the component accepts is not fixed by this declaration.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(6)]
		void SetLogMode(short bSave);

		/// <summary>
		/// Typed as short like SetLogMode, so the same rule about passing a numeric value applies
		/// here.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(7)]
		void SetEncryption(short bUse);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(8)]
		void SendSIPCommand([MarshalAs(UnmanagedType.BStr)] string strCommand);

		/// <summary>
		/// LoginBySWP, LoginServer, LoginByAdmin and LoginBySWPMULTI share one signature: id,
		/// password and server strings, returning bool. Only the DispId tells them apart, so
		/// calling the wrong one still compiles but runs a different operation.
		/// </summary>
		[DispId(9)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool LoginBySWP([MarshalAs(UnmanagedType.BStr)] string strId, [MarshalAs(UnmanagedType.BStr)] string strPasswd, [MarshalAs(UnmanagedType.BStr)] string strServer);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(10)]
		void SetOamServerIP([MarshalAs(UnmanagedType.BStr)] string strOamUrl);

		[DispId(11)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void HangUp();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(12)]
		void Answer();

		/// <summary>
		/// Transfer, AtXfer and AtXferCID are three separate operations under DispIds 13, 14 and
		/// 15. AtXferCID takes a second string besides the extension.
		/// </summary>
		[DispId(13)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void Transfer([MarshalAs(UnmanagedType.BStr)] string strExten);

		[DispId(14)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void AtXfer([MarshalAs(UnmanagedType.BStr)] string strExten);

		[DispId(15)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void AtXferCID([MarshalAs(UnmanagedType.BStr)] string strExten, [MarshalAs(UnmanagedType.BStr)] string strCID);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(16)]
		bool LoginServer([MarshalAs(UnmanagedType.BStr)] string strId, [MarshalAs(UnmanagedType.BStr)] string strPasswd, [MarshalAs(UnmanagedType.BStr)] string strServer);

		[DispId(17)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void SetSeedEncryption();

		/// <summary>
		/// Takes four strings passed positionally. The two caller arguments sit in the first and
		/// third positions with the caller ID between them.
		/// </summary>
		[DispId(18)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void RemoteCall([MarshalAs(UnmanagedType.BStr)] string Caller1, [MarshalAs(UnmanagedType.BStr)] string CallerId, [MarshalAs(UnmanagedType.BStr)] string Caller2, [MarshalAs(UnmanagedType.BStr)] string Context);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(19)]
		void GetSettingInfo([MarshalAs(UnmanagedType.BStr)] string strType);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(20)]
		void SetAgentStatus([MarshalAs(UnmanagedType.BStr)] string AgentID, [MarshalAs(UnmanagedType.BStr)] string AgentStatus);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(21)]
		void QueueLogin([MarshalAs(UnmanagedType.BStr)] string strExten, [MarshalAs(UnmanagedType.BStr)] string strQueue);

		[DispId(22)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void QueueLogout([MarshalAs(UnmanagedType.BStr)] string strExten, [MarshalAs(UnmanagedType.BStr)] string strQueue);

		/// <summary>
		/// All four arguments are strings, including the paused and state values, so any conversion
		/// from other types happens in the calling code.
		/// </summary>
		[DispId(23)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void QueueStatus([MarshalAs(UnmanagedType.BStr)] string strExten, [MarshalAs(UnmanagedType.BStr)] string strQueue, [MarshalAs(UnmanagedType.BStr)] string strPaused, [MarshalAs(UnmanagedType.BStr)] string strState);

		[DispId(24)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void HangUpDst();

		[DispId(25)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void HangUpChannel([MarshalAs(UnmanagedType.BStr)] string strChannel);

		/// <summary>
		/// A short caps the interval value at 32767. The unit of the value is not stated in this
		/// declaration.
		/// </summary>
		[DispId(26)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void SetHeartBeat(short nTime);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(27)]
		void SpyExten([MarshalAs(UnmanagedType.BStr)] string strExten, [MarshalAs(UnmanagedType.BStr)] string strMode);

		/// <summary>
		/// Six strings, including the start and end times, are passed as given. Their format is
		/// checked only by the component, not by the marshaller.
		/// </summary>
		[DispId(28)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void SetForward([MarshalAs(UnmanagedType.BStr)] string strUse, [MarshalAs(UnmanagedType.BStr)] string strForwardType, [MarshalAs(UnmanagedType.BStr)] string strForwardCall, [MarshalAs(UnmanagedType.BStr)] string forwardTimeStart, [MarshalAs(UnmanagedType.BStr)] string forwardTimeEnd, [MarshalAs(UnmanagedType.BStr)] string forwardEtc);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(29)]
		void StartRecord();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(30)]
		void StopRecord();

		/// <summary>
		/// Has the same four-string signature as SendPeerMsg under DispId 41. Only the DispId, 31
		/// here, separates the two.
		/// </summary>
		[DispId(31)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void SendSMS([MarshalAs(UnmanagedType.BStr)] string strType, [MarshalAs(UnmanagedType.BStr)] string strInfo, [MarshalAs(UnmanagedType.BStr)] string strPeers, [MarshalAs(UnmanagedType.BStr)] string strMsg);

		[DispId(32)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void SetUserInfo([MarshalAs(UnmanagedType.BStr)] string strType, [MarshalAs(UnmanagedType.BStr)] string strValue);

		[DispId(33)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void GetPeerInfo([MarshalAs(UnmanagedType.BStr)] string strPeer);

		[DispId(34)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void GetCallHistory([MarshalAs(UnmanagedType.BStr)] string strSearchCat, [MarshalAs(UnmanagedType.BStr)] string strInOut, [MarshalAs(UnmanagedType.BStr)] string strStart, [MarshalAs(UnmanagedType.BStr)] string strEnd, [MarshalAs(UnmanagedType.BStr)] string strSearch);

		/// <summary>
		/// Hold and Unhold take no arguments, so the component decides which call they act on.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(35)]
		void Hold();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(36)]
		void Unhold();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(37)]
		void Pickup([MarshalAs(UnmanagedType.BStr)] string strPickup);

		/// <summary>
		/// Has the same four parameters as ConnectServer but returns void, so this call reports no
		/// success flag.
		/// </summary>
		[DispId(38)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void EncConnectServer([MarshalAs(UnmanagedType.BStr)] string strAddress, [MarshalAs(UnmanagedType.BStr)] string strPort, [MarshalAs(UnmanagedType.BStr)] string strUserID, [MarshalAs(UnmanagedType.BStr)] string strUserPwd);

		/// <summary>
		/// Returns void, so no encrypted string comes back as a return value from this call.
		/// </summary>
		[DispId(39)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void GetEncStr([MarshalAs(UnmanagedType.BStr)] string commonstr);

		/// <summary>
		/// A short like SetHeartBeat, limited to the 16-bit range.
		/// </summary>
		[DispId(40)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void SetAutoReconnect(short nTime);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(41)]
		void SendPeerMsg([MarshalAs(UnmanagedType.BStr)] string strType, [MarshalAs(UnmanagedType.BStr)] string strInfo, [MarshalAs(UnmanagedType.BStr)] string strPeers, [MarshalAs(UnmanagedType.BStr)] string strMsg);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(42)]
		void RedirectConference([MarshalAs(UnmanagedType.BStr)] string room);

		[DispId(43)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void InviteConference([MarshalAs(UnmanagedType.BStr)] string room, [MarshalAs(UnmanagedType.BStr)] string strPeers);

		/// <summary>
		/// Channels is a single string, so passing several channels depends on whatever format the
		/// component expects inside it.
		/// </summary>
		[DispId(44)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void RemoveConference([MarshalAs(UnmanagedType.BStr)] string room, [MarshalAs(UnmanagedType.BStr)] string Channels);

		[DispId(45)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void JoinConference([MarshalAs(UnmanagedType.BStr)] string room);

		[DispId(46)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void GetStatusPeers([MarshalAs(UnmanagedType.BStr)] string strPeers, [MarshalAs(UnmanagedType.BStr)] string room);

		/// <summary>
		/// The digit length is passed as a string, not a number.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(47)]
		void GetBlindDtmf([MarshalAs(UnmanagedType.BStr)] string strSound, [MarshalAs(UnmanagedType.BStr)] string digitLen);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(48)]
		void GetRecordList([MarshalAs(UnmanagedType.BStr)] string strInOut, [MarshalAs(UnmanagedType.BStr)] string strStart, [MarshalAs(UnmanagedType.BStr)] string strEnd, [MarshalAs(UnmanagedType.BStr)] string strSearch);

		[DispId(49)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void CallWithConference([MarshalAs(UnmanagedType.BStr)] string room, [MarshalAs(UnmanagedType.BStr)] string strPeers);

		/// <summary>
		/// Eleven strings are passed strictly in order through Invoke. A shifted argument, such as
		/// telnum2 placed where telnum1 belongs, goes through without any marshalling error. A null
		/// argument is marshalled as a null BSTR, not as an empty one.
		/// </summary>
		[DispId(50)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void MagAddrList([MarshalAs(UnmanagedType.BStr)] string cmd, [MarshalAs(UnmanagedType.BStr)] string keyidx, [MarshalAs(UnmanagedType.BStr)] string grpname, [MarshalAs(UnmanagedType.BStr)] string pname, [MarshalAs(UnmanagedType.BStr)] string telnum1, [MarshalAs(UnmanagedType.BStr)] string telnum2, [MarshalAs(UnmanagedType.BStr)] string telnum3, [MarshalAs(UnmanagedType.BStr)] string telnum4, [MarshalAs(UnmanagedType.BStr)] string telnum5, [MarshalAs(UnmanagedType.BStr)] string defnum, [MarshalAs(UnmanagedType.BStr)] string memo);

		/// <summary>
		/// The option string is the third positional argument after the variable name and value.
		/// </summary>
		[DispId(51)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void SetVarInfo([MarshalAs(UnmanagedType.BStr)] string varName, [MarshalAs(UnmanagedType.BStr)] string varValue, [MarshalAs(UnmanagedType.BStr)] string strOption);

		[DispId(52)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void GetVarInfo([MarshalAs(UnmanagedType.BStr)] string varName);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(53)]
		bool LoginByAdmin([MarshalAs(UnmanagedType.BStr)] string strId, [MarshalAs(UnmanagedType.BStr)] string strPasswd, [MarshalAs(UnmanagedType.BStr)] string strServer);

		[DispId(54)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void GetConfMemberList([MarshalAs(UnmanagedType.BStr)] string strRoom);

		[DispId(55)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void SetLoginType([MarshalAs(UnmanagedType.BStr)] string strMode);

		/// <summary>
		/// Has the same three-string, bool-returning signature as the other login methods. DispId
		/// 56 is the highest positive identifier in this interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(56)]
		bool LoginBySWPMULTI([MarshalAs(UnmanagedType.BStr)] string strId, [MarshalAs(UnmanagedType.BStr)] string strPasswd, [MarshalAs(UnmanagedType.BStr)] string strServer);

		/// <summary>
		/// DispId -552 is the standard ActiveX DISPID_ABOUTBOX. Hosts call it to show the control's
		/// about dialog.
		/// </summary>
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void AboutBox();
	}
}
