/*
 * Declares the COM-visible enumerations and the control class of the reader's type library, each
 * tagged with a fixed GUID so COM clients see stable identities. Warning 1591 for undocumented
 * public members is silenced here and restored after the namespace.
 */
#pragma warning disable 1591

namespace SFR_U5_Reader
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// COM passes these border styles as plain integers 0 to 3, so the numeric values must not
    /// change.
    /// </summary>
    [Guid("30EFECC3-04B9-4CBD-B417-B7E3CC0A457C")]
    public enum TxActiveFormBorderStyle
    {
        
        afbNone = 0,
        
        afbSingle = 1,
        
        afbSunken = 2,
        
        afbRaised = 3,
    }
    
    [Guid("F401CAA5-20A4-4381-8BD0-4F5528C324A9")]
    public enum TxMouseButton
    {
        
        mbLeft = 0,
        
        mbRight = 1,
        
        mbMiddle = 2,
    }
    
    /// <summary>
    /// The popup modes follow the same rule: only the integer values 0 to 2 cross the COM boundary.
    /// </summary>
    [Guid("E45EA996-E63D-4B28-84D5-A09A7256B70D")]
    public enum TxPopupMode
    {
        
        pmNone = 0,
        
        pmAuto = 1,
        
        pmExplicit = 2,
    }
    
    [Guid("E0FCF4E3-3054-41DC-8734-BFC2110E0A72")]
    public enum TxPrintScale
    {
        
        poNone = 0,
        
        poProportional = 1,
        
        poPrintToFit = 2,
    }
    
    /// <summary>
    /// There is no COM here, so the class is created as a plain one; the extern members have no
    /// managed body and cannot be called. Open, Close, GetNumber and GetDataString
    /// (SFR_U5_ShowClass.cs) hand on to the stand-in reader.
    /// </summary>
    [Guid("940ED808-8126-49F3-90CD-EEB6BD98B805")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("SFR_U5_Reader.ISFR_U5_ShowEvents\0\0")]
    public partial class SFR_U5_ShowClass : ISFR_U5_Show, SFR_U5_Show, ISFR_U5_ShowEvents_Event
    {
        
        /// <summary>
        /// DispId -512 is the standard OLE stock Font property. The getter returns the font as an
        /// IFontDisp interface pointer.
        /// </summary>
        [DispId(-512)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IFontDisp")]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern stdole.IFontDisp get_Font();
        
        /// <summary>
        /// let_ assigns the font by value, while set_ below takes it by reference. All three
        /// accessors share DispId -512, so clients see one Font property.
        /// </summary>
        [DispId(-512)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void let_Font([In()] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp Value);
        
        [DispId(-512)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Font([In()] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] ref stdole.IFontDisp Value);
        
        /// <summary>
        /// Takes the integer num and returns a BSTR, which is marshalled to a managed string.
        /// </summary>
        [DispId(235)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_GetTime([In()] int num);
        
        /// <summary>
        /// Has the same signature as get_GetTime but is exposed under its own DispId, 236.
        /// </summary>
        [DispId(236)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_GetTimeByControl([In()] int num);
    }
}
#pragma warning restore 1591
