namespace DDCHelperXLib
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The class is a COM import, so its methods have no managed bodies. Each call is forwarded to
    /// the registered native object identified by this GUID. Changing the GUID binds the class to a
    /// different component.
    /// </summary>
    [Guid("A76FD031-7DA8-469D-8490-29E9F13DCA86")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("DDCHelperXLib._IWinI2CDDCEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class WinI2CDDCClass : IWinI2CDDC, WinI2CDDC, _IWinI2CDDCEvents_Event
    {
        /// <summary>
        /// Each DispId must match the native type library. Renumbering or reordering the members
        /// would send calls to the wrong native routine.
        /// </summary>
        [DispId(1)]
        public virtual extern int GetLibraryVersion();

        [DispId(2)]
        public virtual extern int EnableLog([In, MarshalAs(UnmanagedType.BStr)] string LogPath, [In] int RemoveOld);

        [DispId(3)]
        public virtual extern int DisableLog();

        [DispId(4)]
        public virtual extern int GetLibraryOption([In] int OptionIndex);

        [DispId(5)]
        public virtual extern int SetLibraryOption([In] int OptionIndex, [In] int NewValue);

        [DispId(6)]
        public virtual extern int InstallDriver([In, MarshalAs(UnmanagedType.BStr)] string FolderPath, [In] int AutoStart);

        [DispId(7)]
        public virtual extern int UninstallDriver();

        [DispId(8)]
        public virtual extern int InitDDCHelper();

        [DispId(9)]
        public virtual extern int DeinitDDCHelper();

        [DispId(10)]
        public virtual extern int EnumGetFirst(out int Device);

        [DispId(11)]
        public virtual extern int EnumGetNext(out int Device);

        /// <summary>
        /// The EDID comes back as a VARIANT and is surfaced as a plain object. Callers must cast it
        /// to the array type they expect.
        /// </summary>
        [DispId(12)]
        public virtual extern int ReadEDID([In] int Device, [Out, MarshalAs(UnmanagedType.Struct)] out object EDID);

        [DispId(13)]
        public virtual extern int ReadEDID256([In] int Device, [Out, MarshalAs(UnmanagedType.Struct)] out object EDID);

        [DispId(14)]
        public virtual extern int TestAddr([In] int Device, [In] int Addr);

        [DispId(15)]
        public virtual extern int GetCIValue([In] int Device, [In] int Command, out int CurrentValue, out int MaxValue);

        [DispId(16)]
        public virtual extern int SetCIValue([In] int Device, [In] int Command, [In] int NewValue);

        [DispId(17)]
        public virtual extern int ReadI2CBuf([In] int Device, [In] int Addr, [Out, MarshalAs(UnmanagedType.Struct)] out object DataBuffer, [In] int DataLength, [In] int Flags);

        /// <summary>
        /// The buffer is passed by reference as a VARIANT. DataLength is passed separately, so it
        /// should not exceed the buffer's length.
        /// </summary>
        [DispId(18)]
        public virtual extern int WriteI2CBuf([In] int Device, [In] int Addr, [In, MarshalAs(UnmanagedType.Struct)] ref object DataBuffer, [In] int DataLength, [In] int Flags);

        /// <summary>
        /// DataLength goes in as the capacity and comes back as the count actually read. Reusing
        /// the same variable for another read without resetting it can shrink the next request.
        /// </summary>
        [DispId(19)]
        public virtual extern int DDCCIRead([In] int Device, [Out, MarshalAs(UnmanagedType.Struct)] out object DataBuffer, [In, Out] ref int DataLength);

        [DispId(20)]
        public virtual extern int DDCCIWrite([In] int Device, [In, MarshalAs(UnmanagedType.Struct)] ref object DataBuffer, [In] int DataLength);

        [DispId(21)]
        public virtual extern int GetSDA([In] int Device);

        [DispId(22)]
        public virtual extern int SetSDA([In] int Device, [In] int NewState);

        [DispId(23)]
        public virtual extern int GetSCL([In] int Device);

        [DispId(24)]
        public virtual extern int SetSCL([In] int Device, [In] int NewState);

        /// <summary>
        /// The capability string is filled into a caller-supplied BSTR capped at MaxStrLen. The
        /// length from GetMonitorCapabilitesStrLen lets the caller size that limit first.
        /// </summary>
        [DispId(25)]
        public virtual extern int GetMonitorCapabilitesStr([In] int Device, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string CapString, [In] int MaxStrLen);

        [DispId(26)]
        public virtual extern int GetMonitorCapabilitesStrLen([In] int Device);

        [DispId(27)]
        public virtual extern int DegaussMonitor([In] int Device);

        [DispId(28)]
        public virtual extern int GetMonitorBrightness([In] int Device, out int MinBrightness, out int CurBrightness, out int MaxBrightness);

        [DispId(29)]
        public virtual extern int SetMonitorBrightness([In] int Device, [In] int NewBrightness);

        [DispId(30)]
        public virtual extern int GetMonitorContrast([In] int Device, out int MinContrast, out int CurContrast, out int MaxContrast);

        [DispId(31)]
        public virtual extern int SetMonitorContrast([In] int Device, [In] int NewContrast);

        [DispId(32)]
        public virtual extern int GetMonitorDisplayAreaPosition([In] int Device, [In] int PosType, out int MinPosition, out int CurPosition, out int MaxPosition);

        [DispId(33)]
        public virtual extern int SetMonitorDisplayAreaPosition([In] int Device, [In] int PosType, [In] int NewPosition);

        [DispId(34)]
        public virtual extern int GetMonitorDisplayAreaSize([In] int Device, [In] int SizeType, out int MinSize, out int CurSize, out int MaxSize);

        [DispId(35)]
        public virtual extern int SetMonitorDisplayAreaSize([In] int Device, [In] int SizeType, [In] int NewSize);

        [DispId(36)]
        public virtual extern int GetMonitorGain([In] int Device, [In] int GainType, out int MinGain, out int CurGain, out int MaxGain);

        [DispId(37)]
        public virtual extern int SetMonitorGain([In] int Device, [In] int GainType, [In] int NewGain);

        [DispId(38)]
        public virtual extern int GetMonitorTechnologyType([In] int Device);

        [DispId(39)]
        public virtual extern int RestoreMonitorFactoryDefaults([In] int Device);

        [DispId(40)]
        public virtual extern int RestoreMonitorFactoryColorDefaults([In] int Device);

        [DispId(41)]
        public virtual extern int SaveCurrentMonitorSettings([In] int Device);

        [DispId(42)]
        public virtual extern int SetMonitorPowerMode([In] int Device, [In] int NewMode);

        [DispId(43)]
        public virtual extern int WriteLog([In, MarshalAs(UnmanagedType.BStr)] string Str);

        /// <summary>
        /// The EDID argument is the object produced by ReadEDID or ReadEDID256. Value receives at
        /// most MaxCount characters.
        /// </summary>
        [DispId(44)]
        public virtual extern int GetEDIDOption([In, MarshalAs(UnmanagedType.Struct)] ref object EDID, [In] int OptionIndex, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Value, [In] int MaxCount);

        /// <summary>
        /// The handle is taken as a 32-bit int, so callers must narrow an HMONITOR to fit.
        /// </summary>
        [DispId(45)]
        public virtual extern int GetMonitorFromHMONITOR([In] int Handle, out int Device);

        [DispId(46)]
        public virtual extern int GetMonitorFromPixel([In] int X, [In] int Y, out int Device);

        [DispId(47)]
        public virtual extern int GetMonitorPowerMode([In] int Device, out int Mode);
    }
}
