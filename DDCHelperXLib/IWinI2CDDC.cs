/*
 * Declares the managed view of a COM component: an interface whose methods the runtime forwards to
 * the COM object by dispatch ID, a sink helper that carries one integer cookie, and an event
 * provider that finds a connection point on a COM object. Monitors are named by an integer Device
 * value. Enumeration and lookup methods hand that value out, and the other methods take it back
 * in. The event provider needs its constructor to run before Init, because Init reads the
 * container field that the constructor stores.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace DDCHelperXLib
{
	/// <summary>
	/// With ClassInterfaceType.None, no class interface is generated, so COM sees this class only
	/// through the interfaces it implements. FHidden hides it from type library browsers.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _IWinI2CDDCEvents_SinkHelper : _IWinI2CDDCEvents
	{
		/// <summary>
		/// This public field starts at zero and holds whatever integer other code assigns to it.
		/// Nothing here reads it.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// The constructor is internal, so only code in this assembly can create helpers.
		/// </summary>
		internal _IWinI2CDDCEvents_SinkHelper()
		{
			m_dwCookie = 0;
		}
	}

	/// <summary>
	/// ComImport with this GUID binds the interface to the existing COM interface of that
	/// identifier. The method order and DispIds must match the COM definition, or calls reach the
	/// wrong member.
	/// </summary>
	[ComImport, Guid("E6A42A24-F743-4903-B763-359F0B0F2416"), TypeLibType((short)0x10c0)]
	public interface IWinI2CDDC
	{
		/// <summary>
		/// InternalCall marks these methods as having no managed body, so the runtime forwards each
		/// call to the COM object. Every method returns an int from the component.
		/// </summary>
		[DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
		int GetLibraryVersion();
		[DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
		int EnableLog([In, MarshalAs(UnmanagedType.BStr)] string LogPath, [In] int RemoveOld);
		[DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
		int DisableLog();
		[DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
		int GetLibraryOption([In] int OptionIndex);
		[DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
		int SetLibraryOption([In] int OptionIndex, [In] int NewValue);
		[DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
		int InstallDriver([In, MarshalAs(UnmanagedType.BStr)] string FolderPath, [In] int AutoStart);
		[DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
		int UninstallDriver();
		[DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
		int InitDDCHelper();
		[DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
		int DeinitDDCHelper();
		[DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
		int EnumGetFirst(out int Device);
		[DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
		int EnumGetNext(out int Device);
		[DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
		int ReadEDID([In] int Device, [MarshalAs(UnmanagedType.Struct)] out object EDID);
		[DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
		int ReadEDID256([In] int Device, [MarshalAs(UnmanagedType.Struct)] out object EDID);
		[DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
		int TestAddr([In] int Device, [In] int Addr);
		[DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
		int GetCIValue([In] int Device, [In] int Command, out int CurrentValue, out int MaxValue);
		[DispId(16), MethodImpl(MethodImplOptions.InternalCall)]
		int SetCIValue([In] int Device, [In] int Command, [In] int NewValue);
		[DispId(17), MethodImpl(MethodImplOptions.InternalCall)]
		int ReadI2CBuf([In] int Device, [In] int Addr, [MarshalAs(UnmanagedType.Struct)] out object DataBuffer, [In] int DataLength, [In] int Flags);
		[DispId(18), MethodImpl(MethodImplOptions.InternalCall)]
		int WriteI2CBuf([In] int Device, [In] int Addr, [In, MarshalAs(UnmanagedType.Struct)] ref object DataBuffer, [In] int DataLength, [In] int Flags);
		[DispId(19), MethodImpl(MethodImplOptions.InternalCall)]
		int DDCCIRead([In] int Device, [MarshalAs(UnmanagedType.Struct)] out object DataBuffer, [In, Out] ref int DataLength);
		[DispId(20), MethodImpl(MethodImplOptions.InternalCall)]
		int DDCCIWrite([In] int Device, [In, MarshalAs(UnmanagedType.Struct)] ref object DataBuffer, [In] int DataLength);
		[DispId(21), MethodImpl(MethodImplOptions.InternalCall)]
		int GetSDA([In] int Device);
		[DispId(22), MethodImpl(MethodImplOptions.InternalCall)]
		int SetSDA([In] int Device, [In] int NewState);
		[DispId(23), MethodImpl(MethodImplOptions.InternalCall)]
		int GetSCL([In] int Device);
		[DispId(24), MethodImpl(MethodImplOptions.InternalCall)]
		int SetSCL([In] int Device, [In] int NewState);
		[DispId(25), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorCapabilitesStr([In] int Device, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string CapString, [In] int MaxStrLen);
		[DispId(26), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorCapabilitesStrLen([In] int Device);
		[DispId(27), MethodImpl(MethodImplOptions.InternalCall)]
		int DegaussMonitor([In] int Device);
		[DispId(28), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorBrightness([In] int Device, out int MinBrightness, out int CurBrightness, out int MaxBrightness);
		[DispId(29), MethodImpl(MethodImplOptions.InternalCall)]
		int SetMonitorBrightness([In] int Device, [In] int NewBrightness);
		[DispId(30), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorContrast([In] int Device, out int MinContrast, out int CurContrast, out int MaxContrast);
		/// <summary>
		/// From here the DispIds are written in hex but continue the sequence. For example, 0x1f is
		/// 31 and follows 30, and the later 40 sits between 0x27 (39) and 0x29 (41).
		/// </summary>
		[DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall)]
		int SetMonitorContrast([In] int Device, [In] int NewContrast);
		[DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorDisplayAreaPosition([In] int Device, [In] int PosType, out int MinPosition, out int CurPosition, out int MaxPosition);
		[DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)]
		int SetMonitorDisplayAreaPosition([In] int Device, [In] int PosType, [In] int NewPosition);
		[DispId(0x22), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorDisplayAreaSize([In] int Device, [In] int SizeType, out int MinSize, out int CurSize, out int MaxSize);
		[DispId(0x23), MethodImpl(MethodImplOptions.InternalCall)]
		int SetMonitorDisplayAreaSize([In] int Device, [In] int SizeType, [In] int NewSize);
		[DispId(0x24), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorGain([In] int Device, [In] int GainType, out int MinGain, out int CurGain, out int MaxGain);
		[DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)]
		int SetMonitorGain([In] int Device, [In] int GainType, [In] int NewGain);
		[DispId(0x26), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorTechnologyType([In] int Device);
		[DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)]
		int RestoreMonitorFactoryDefaults([In] int Device);
		[DispId(40), MethodImpl(MethodImplOptions.InternalCall)]
		int RestoreMonitorFactoryColorDefaults([In] int Device);
		[DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)]
		int SaveCurrentMonitorSettings([In] int Device);
		[DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall)]
		int SetMonitorPowerMode([In] int Device, [In] int NewMode);
		[DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall)]
		int WriteLog([In, MarshalAs(UnmanagedType.BStr)] string Str);
		[DispId(0x2c), MethodImpl(MethodImplOptions.InternalCall)]
		int GetEDIDOption([In, MarshalAs(UnmanagedType.Struct)] ref object EDID, [In] int OptionIndex, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Value, [In] int MaxCount);
		[DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorFromHMONITOR([In] int Handle, out int Device);
		[DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorFromPixel([In] int X, [In] int Y, out int Device);
		[DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall)]
		int GetMonitorPowerMode([In] int Device, out int Mode);
	}

	internal sealed partial class _IWinI2CDDCEvents_EventProvider : _IWinI2CDDCEvents_Event, IDisposable
	{
		/// <summary>
		/// This is the COM object passed to the constructor, held so Init can query it.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Init creates this list empty.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Init sets this to the connection point that the container returns.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point for the GUID below on the stored container, then starts an
		/// empty helper list. Calling it again replaces both and drops any helpers already in the
		/// list.
		/// </summary>
		private void Init()
		{
			IConnectionPoint cp = null;
			Guid g;
			// Guid(byte[]) requires exactly 16 bytes. This value is the interface ID passed to
			// FindConnectionPoint.
			g = new Guid(new byte[] { 0xf3, 0x22, 0xa0, 0xe8, 0x6e, 0x44, 0x1e, 0x4d, 0xba, 0xab, 0x54, 0x1a, 0xcd, 0x93, 0xbc, 0x41 });
			// The ComTypes FindConnectionPoint throws a COMException when the call fails. In that
			// case neither m_ConnectionPoint nor the helper list is set.
			m_ConnectionPointContainer.FindConnectionPoint(ref g, out cp);
			m_ConnectionPoint = cp;
			m_aEventSinkHelpers = new ArrayList();
		}

		public _IWinI2CDDCEvents_EventProvider(object container)
		{
			// The cast throws InvalidCastException if the object does not implement
			// IConnectionPointContainer. The lookup itself waits for Init.
			m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}

		public void Dispose()
		{
			// Dispose runs Finalize directly. SuppressFinalize then stops the garbage collector
			// from running it a second time.
			Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
