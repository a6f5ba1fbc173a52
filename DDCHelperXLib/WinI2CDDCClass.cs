/*
 * Exposes monitor and I2C control operations to COM clients by passing every call, unchanged, to
 * one DDCHelper instance that the object owns and returns that helper's int result. The class
 * keeps no state of its own besides that helper, and it adds no argument checks, range clamping,
 * locking or call ordering. Any sequencing a caller relies on, such as initialising before
 * enumerating, comes from the helper's behaviour. Because the class is marked
 * ClassInterfaceType.None, COM clients reach these members only through the interfaces it
 * implements.
 */
namespace DDCHelperXLib
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Each call is forwarded, with the same arguments, to the DDCHelper that the object holds
    /// (stubs/DDCHelperStub, the stand-in for the native helper library).
    /// </summary>
    [Guid("A76FD031-7DA8-469D-8490-29E9F13DCA86")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("DDCHelperXLib._IWinI2CDDCEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class WinI2CDDCClass : IWinI2CDDC, WinI2CDDC, _IWinI2CDDCEvents_Event
    {
        /// <summary>
        /// Created once per COM object and never replaced, so every method on an instance shares
        /// it. EnumGetNext takes no argument saying where to resume, so whatever position it
        /// advances from is held behind this field. Two separate objects therefore keep separate
        /// helper state.
        /// </summary>
        private readonly DDCHelperStub.DDCHelper helper = new DDCHelperStub.DDCHelper();

        /// <summary>
        /// Explicit implementation, so this constant is visible only through a WinI2CDDC reference
        /// and not on the class itself. Callers comparing a returned status against it are
        /// comparing against 0.
        /// </summary>
        int WinI2CDDC.CTL_RES_OK => 0;

        /// <summary>
        /// Each DispId must match the native type library. Renumbering or reordering the members
        /// would no longer match it.
        /// </summary>
        [DispId(1)]
        public virtual int GetLibraryVersion()
        {
            // No try/catch here, so an exception from the helper propagates, and COM interop
            // reports it to the client as a failure HRESULT rather than as an int result.
            return helper.GetLibraryVersion();
        }

        /// <summary>
        /// RemoveOld is forwarded as a raw int. It is not normalised to 0 or 1, so any nonzero
        /// value reaches the helper as given.
        /// </summary>
        [DispId(2)]
        public virtual int EnableLog([In, MarshalAs(UnmanagedType.BStr)] string LogPath, [In] int RemoveOld)
        {
            // A null BSTR from a COM caller arrives here as a null string and is passed on without
            // a check.
            return helper.EnableLog(LogPath, RemoveOld);
        }

        [DispId(3)]
        public virtual int DisableLog()
        {
            return helper.DisableLog();
        }

        /// <summary>
        /// OptionIndex is not bounded here, so an unknown index is handled however the helper
        /// handles it.
        /// </summary>
        [DispId(4)]
        public virtual int GetLibraryOption([In] int OptionIndex)
        {
            return helper.GetLibraryOption(OptionIndex);
        }

        [DispId(5)]
        public virtual int SetLibraryOption([In] int OptionIndex, [In] int NewValue)
        {
            return helper.SetLibraryOption(OptionIndex, NewValue);
        }

        /// <summary>
        /// AutoStart, like RemoveOld, is an unnormalised int flag, and FolderPath is forwarded
        /// without validation.
        /// </summary>
        [DispId(6)]
        public virtual int InstallDriver([In, MarshalAs(UnmanagedType.BStr)] string FolderPath, [In] int AutoStart)
        {
            return helper.InstallDriver(FolderPath, AutoStart);
        }

        [DispId(7)]
        public virtual int UninstallDriver()
        {
            return helper.UninstallDriver();
        }

        [DispId(8)]
        public virtual int InitDDCHelper()
        {
            return helper.InitDDCHelper();
        }

        [DispId(9)]
        public virtual int DeinitDDCHelper()
        {
            return helper.DeinitDDCHelper();
        }

        /// <summary>
        /// Device is declared out on both this method and the helper, so the helper must assign it
        /// on every normal return, including when it returns a failure status.
        /// </summary>
        [DispId(10)]
        public virtual int EnumGetFirst(out int Device)
        {
            return helper.EnumGetFirst(out Device);
        }

        /// <summary>
        /// The caller's Device variable is overwritten on every call. The previous value is not
        /// passed back in, so it cannot steer where enumeration continues.
        /// </summary>
        [DispId(11)]
        public virtual int EnumGetNext(out int Device)
        {
            return helper.EnumGetNext(out Device);
        }

        /// <summary>
        /// The EDID comes back as a VARIANT and is surfaced as a plain object. Callers must cast it
        /// to the array type they expect.
        /// </summary>
        [DispId(12)]
        public virtual int ReadEDID([In] int Device, [Out, MarshalAs(UnmanagedType.Struct)] out object EDID)
        {
            return helper.ReadEDID(Device, out EDID);
        }

        /// <summary>
        /// Returns the same VARIANT-wrapped object shape as ReadEDID, and the same casting rule
        /// applies to it.
        /// </summary>
        [DispId(13)]
        public virtual int ReadEDID256([In] int Device, [Out, MarshalAs(UnmanagedType.Struct)] out object EDID)
        {
            return helper.ReadEDID256(Device, out EDID);
        }

        /// <summary>
        /// Addr is forwarded as a full int, with no masking or range check.
        /// </summary>
        [DispId(14)]
        public virtual int TestAddr([In] int Device, [In] int Addr)
        {
            return helper.TestAddr(Device, Addr);
        }

        /// <summary>
        /// Both values come back through out parameters, while the int result is the helper's own
        /// return value.
        /// </summary>
        [DispId(15)]
        public virtual int GetCIValue([In] int Device, [In] int Command, out int CurrentValue, out int MaxValue)
        {
            return helper.GetCIValue(Device, Command, out CurrentValue, out MaxValue);
        }

        [DispId(16)]
        public virtual int SetCIValue([In] int Device, [In] int Command, [In] int NewValue)
        {
            return helper.SetCIValue(Device, Command, NewValue);
        }

        /// <summary>
        /// Unlike DDCCIRead, DataLength here is input only, so the caller learns how much arrived
        /// from the returned buffer object, not from an updated length.
        /// </summary>
        [DispId(17)]
        public virtual int ReadI2CBuf([In] int Device, [In] int Addr, [Out, MarshalAs(UnmanagedType.Struct)] out object DataBuffer, [In] int DataLength, [In] int Flags)
        {
            return helper.ReadI2CBuf(Device, Addr, out DataBuffer, DataLength, Flags);
        }

        /// <summary>
        /// The buffer is passed by reference as a VARIANT. DataLength is passed separately, so it
        /// should not exceed the buffer's length.
        /// </summary>
        [DispId(18)]
        public virtual int WriteI2CBuf([In] int Device, [In] int Addr, [In, MarshalAs(UnmanagedType.Struct)] ref object DataBuffer, [In] int DataLength, [In] int Flags)
        {
            return helper.WriteI2CBuf(Device, Addr, ref DataBuffer, DataLength, Flags);
        }

        /// <summary>
        /// DataLength goes in as the capacity and comes back as the count actually read. Reusing
        /// the same variable for another read without resetting it can shrink the next request.
        /// </summary>
        [DispId(19)]
        public virtual int DDCCIRead([In] int Device, [Out, MarshalAs(UnmanagedType.Struct)] out object DataBuffer, [In, Out] ref int DataLength)
        {
            return helper.DDCCIRead(Device, out DataBuffer, ref DataLength);
        }

        /// <summary>
        /// The buffer is passed by ref, so anything the helper assigns to it replaces the caller's
        /// object after the call.
        /// </summary>
        [DispId(20)]
        public virtual int DDCCIWrite([In] int Device, [In, MarshalAs(UnmanagedType.Struct)] ref object DataBuffer, [In] int DataLength)
        {
            return helper.DDCCIWrite(Device, ref DataBuffer, DataLength);
        }

        /// <summary>
        /// The int result is the helper's return value passed straight through, so whatever it
        /// encodes reaches the caller unchanged.
        /// </summary>
        [DispId(21)]
        public virtual int GetSDA([In] int Device)
        {
            return helper.GetSDA(Device);
        }

        /// <summary>
        /// NewState is forwarded as is. Values other than 0 and 1 are not rejected here.
        /// </summary>
        [DispId(22)]
        public virtual int SetSDA([In] int Device, [In] int NewState)
        {
            return helper.SetSDA(Device, NewState);
        }

        [DispId(23)]
        public virtual int GetSCL([In] int Device)
        {
            return helper.GetSCL(Device);
        }

        [DispId(24)]
        public virtual int SetSCL([In] int Device, [In] int NewState)
        {
            return helper.SetSCL(Device, NewState);
        }

        /// <summary>
        /// The capability string is filled into a caller-supplied BSTR capped at MaxStrLen. The
        /// length from GetMonitorCapabilitesStrLen lets the caller size that limit first.
        /// </summary>
        [DispId(25)]
        public virtual int GetMonitorCapabilitesStr([In] int Device, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string CapString, [In] int MaxStrLen)
        {
            return helper.GetMonitorCapabilitesStr(Device, ref CapString, MaxStrLen);
        }

        [DispId(26)]
        public virtual int GetMonitorCapabilitesStrLen([In] int Device)
        {
            return helper.GetMonitorCapabilitesStrLen(Device);
        }

        [DispId(27)]
        public virtual int DegaussMonitor([In] int Device)
        {
            return helper.DegaussMonitor(Device);
        }

        /// <summary>
        /// The range reported here is not enforced by SetMonitorBrightness, which forwards
        /// NewBrightness untouched. For example, with MinBrightness 0 and MaxBrightness 100, a
        /// request of 150 still reaches the helper as 150, so callers must clamp it themselves.
        /// </summary>
        [DispId(28)]
        public virtual int GetMonitorBrightness([In] int Device, out int MinBrightness, out int CurBrightness, out int MaxBrightness)
        {
            return helper.GetMonitorBrightness(Device, out MinBrightness, out CurBrightness, out MaxBrightness);
        }

        [DispId(29)]
        public virtual int SetMonitorBrightness([In] int Device, [In] int NewBrightness)
        {
            return helper.SetMonitorBrightness(Device, NewBrightness);
        }

        [DispId(30)]
        public virtual int GetMonitorContrast([In] int Device, out int MinContrast, out int CurContrast, out int MaxContrast)
        {
            return helper.GetMonitorContrast(Device, out MinContrast, out CurContrast, out MaxContrast);
        }

        [DispId(31)]
        public virtual int SetMonitorContrast([In] int Device, [In] int NewContrast)
        {
            return helper.SetMonitorContrast(Device, NewContrast);
        }

        /// <summary>
        /// PosType is forwarded unchanged, and the same value must be passed to
        /// SetMonitorDisplayAreaPosition so the set acts on the range that was read.
        /// </summary>
        [DispId(32)]
        public virtual int GetMonitorDisplayAreaPosition([In] int Device, [In] int PosType, out int MinPosition, out int CurPosition, out int MaxPosition)
        {
            return helper.GetMonitorDisplayAreaPosition(Device, PosType, out MinPosition, out CurPosition, out MaxPosition);
        }

        [DispId(33)]
        public virtual int SetMonitorDisplayAreaPosition([In] int Device, [In] int PosType, [In] int NewPosition)
        {
            return helper.SetMonitorDisplayAreaPosition(Device, PosType, NewPosition);
        }

        /// <summary>
        /// SizeType works like PosType: the value used to read Min/Cur/Max should be the one passed
        /// to SetMonitorDisplayAreaSize.
        /// </summary>
        [DispId(34)]
        public virtual int GetMonitorDisplayAreaSize([In] int Device, [In] int SizeType, out int MinSize, out int CurSize, out int MaxSize)
        {
            return helper.GetMonitorDisplayAreaSize(Device, SizeType, out MinSize, out CurSize, out MaxSize);
        }

        [DispId(35)]
        public virtual int SetMonitorDisplayAreaSize([In] int Device, [In] int SizeType, [In] int NewSize)
        {
            return helper.SetMonitorDisplayAreaSize(Device, SizeType, NewSize);
        }

        /// <summary>
        /// GainType selects what is read, and the returned range is again unchecked by
        /// SetMonitorGain.
        /// </summary>
        [DispId(36)]
        public virtual int GetMonitorGain([In] int Device, [In] int GainType, out int MinGain, out int CurGain, out int MaxGain)
        {
            return helper.GetMonitorGain(Device, GainType, out MinGain, out CurGain, out MaxGain);
        }

        [DispId(37)]
        public virtual int SetMonitorGain([In] int Device, [In] int GainType, [In] int NewGain)
        {
            return helper.SetMonitorGain(Device, GainType, NewGain);
        }

        /// <summary>
        /// The technology type is the helper's int result itself, with no out parameter.
        /// </summary>
        [DispId(38)]
        public virtual int GetMonitorTechnologyType([In] int Device)
        {
            return helper.GetMonitorTechnologyType(Device);
        }

        /// <summary>
        /// Called without any confirmation step, so every invocation is forwarded immediately.
        /// </summary>
        [DispId(39)]
        public virtual int RestoreMonitorFactoryDefaults([In] int Device)
        {
            return helper.RestoreMonitorFactoryDefaults(Device);
        }

        [DispId(40)]
        public virtual int RestoreMonitorFactoryColorDefaults([In] int Device)
        {
            return helper.RestoreMonitorFactoryColorDefaults(Device);
        }

        [DispId(41)]
        public virtual int SaveCurrentMonitorSettings([In] int Device)
        {
            return helper.SaveCurrentMonitorSettings(Device);
        }

        /// <summary>
        /// NewMode is not checked against any set of modes before it is forwarded.
        /// </summary>
        [DispId(42)]
        public virtual int SetMonitorPowerMode([In] int Device, [In] int NewMode)
        {
            return helper.SetMonitorPowerMode(Device, NewMode);
        }

        /// <summary>
        /// Forwarded whether or not EnableLog or DisableLog has been called. This class does not
        /// track logging state.
        /// </summary>
        [DispId(43)]
        public virtual int WriteLog([In, MarshalAs(UnmanagedType.BStr)] string Str)
        {
            return helper.WriteLog(Str);
        }

        /// <summary>
        /// The EDID argument is the object produced by ReadEDID or ReadEDID256. Value receives at
        /// most MaxCount characters.
        /// </summary>
        [DispId(44)]
        public virtual int GetEDIDOption([In, MarshalAs(UnmanagedType.Struct)] ref object EDID, [In] int OptionIndex, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Value, [In] int MaxCount)
        {
            return helper.GetEDIDOption(ref EDID, OptionIndex, ref Value, MaxCount);
        }

        /// <summary>
        /// The handle is taken as a 32-bit int, so callers must narrow an HMONITOR to fit.
        /// </summary>
        [DispId(45)]
        public virtual int GetMonitorFromHMONITOR([In] int Handle, out int Device)
        {
            return helper.GetMonitorFromHMONITOR(Handle, out Device);
        }

        /// <summary>
        /// X and Y are signed ints passed as given, so negative coordinates reach the helper
        /// unchanged.
        /// </summary>
        [DispId(46)]
        public virtual int GetMonitorFromPixel([In] int X, [In] int Y, out int Device)
        {
            return helper.GetMonitorFromPixel(X, Y, out Device);
        }

        /// <summary>
        /// Mode is an out parameter, so it is always assigned on normal return, independent of the
        /// returned status.
        /// </summary>
        [DispId(47)]
        public virtual int GetMonitorPowerMode([In] int Device, out int Mode)
        {
            return helper.GetMonitorPowerMode(Device, out Mode);
        }
    }
}
