using System;
using System.Runtime.InteropServices;

namespace DDCHelperXLib
{
	/// <summary>
	/// The coclass interface: New WinI2CDDC creates a WinI2CDDCClass.
	/// </summary>
	[ComImport, Guid("E6A42A24-F743-4903-B763-359F0B0F2416"), CoClass(typeof(WinI2CDDCClass))]
	public interface WinI2CDDC : IWinI2CDDC, _IWinI2CDDCEvents_Event
	{
		/// <summary>
		/// The result of a call that succeeded, 0.
		/// </summary>
		int CTL_RES_OK { get; }
	}

	/// <summary>
	/// The event source interface; its id is the one that _IWinI2CDDCEvents_EventProvider.Init
	/// looks up.
	/// </summary>
	[ComImport, Guid("E8A022F3-446E-4D1E-BAAB-541ACD93BC41"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _IWinI2CDDCEvents
	{
	}

	[ComEventInterface(typeof(_IWinI2CDDCEvents), typeof(_IWinI2CDDCEvents_EventProvider)), ComVisible(false)]
	public interface _IWinI2CDDCEvents_Event
	{
	}

	internal sealed partial class _IWinI2CDDCEvents_EventProvider
	{
		/// <summary>
		/// Disconnects every sink helper from the connection point that Init looked up, then lets
		/// go of the connection point.
		/// </summary>
		public void Finalize()
		{
			if (m_ConnectionPoint == null)
			{
				return;
			}
			foreach (_IWinI2CDDCEvents_SinkHelper sink in m_aEventSinkHelpers)
			{
				m_ConnectionPoint.Unadvise(sink.m_dwCookie);
			}
			m_aEventSinkHelpers = null;
			m_ConnectionPoint = null;
		}
	}
}
