/*
 * Declares the managed interop surface for a COM pattern component and the plumbing for its
 * events. FvxPatternClass is a creatable coclass whose members have no managed bodies. The runtime
 * forwards each call to the registered COM object, either through the vtable of one of its
 * interfaces or by dispatch ID. The same operations are declared once publicly and again for each
 * of IFvxPattern, IFvxPattern2 and IFvxPattern3, so a call reaches the same COM object whichever
 * type the caller holds. Two sink helpers each carry a connection cookie. Two event providers wrap
 * a container's IConnectionPointContainer, find the connection point for one event interface in
 * Init, and hand release to Cleanup through Dispose.
 */
namespace CalnoNia
{
    /// <summary>
    /// ComImport makes `new FvxPatternClass()` create the registered COM class with this GUID, and
    /// FCanCreate marks that class as creatable. ClassInterfaceType.None stops the runtime from
    /// generating an extra class interface, so callers see only the interfaces listed below.
    /// ComSourceInterfaces names _IFvxPatternEvents as the outgoing event interface; the null
    /// characters in the string are the attribute's list separators. The same interface's GUID is
    /// what _IFvxPatternEvents_EventProvider.Init uses to find its connection point.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("CalnoNia._IFvxPatternEvents\0\0")]
    [global::System.Runtime.InteropServices.GuidAttribute("74CF8030-925C-11D5-8E38-00024404787B")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class FvxPatternClass :
        global::CalnoNia.IFvxPattern4,
        global::CalnoNia.FvxPattern,
        global::CalnoNia._IFvxPatternEvents_Event,
        global::CalnoNia.IFvxPattern,
        global::CalnoNia.IFvxPattern2,
        global::CalnoNia.IFvxPattern3
    {
        /// <summary>
        /// The extern keyword with InternalCall means there is no managed body; the runtime routes
        /// the call into the COM object. These dispatch IDs must match the component's type
        /// library, because late-bound callers using IDispatch find members by these numbers.
        /// GetErrReport returns one int through its out parameter, and its meaning is set by the
        /// component.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern void GetErrReport(out int ErrRep);
        /// <summary>
        /// Load and Save take no arguments and return nothing, so whatever input they need must
        /// already be set on the object. The only string inputs this class exposes are the two
        /// file-name properties.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void Load();
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Save();
        /// <summary>
        /// All three arguments are marshaled as bare IUnknown pointers, not typed interfaces, so no
        /// interface check happens on the managed side and the component must query each one for
        /// what it needs. A plain managed object passed here reaches the component as a
        /// COM-callable wrapper. InAttribute marks the arguments as input only.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void MakePattern([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvxImage, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIRect, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvPos);
        /// <summary>
        /// When the caller leaves out either window coordinate, the compiler inserts -1 at the call
        /// site. Disp(-1, -1) is therefore the same call as Disp(), and what -1 means is up to the
        /// component.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern void Disp([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
        /// <summary>
        /// Both results come back as 32-bit ints, not interface references. The runtime therefore
        /// does no wrapping or reference counting for them, and the caller receives only the
        /// numbers.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void GetPatternIF(out int pIPattern, out int pIMask);
        /// <summary>
        /// With `ref int`, the address of the caller's int is passed; a blittable int is pinned for
        /// the call, so the component reads the caller's own storage. InAttribute marks the data as
        /// flowing into the component. nBit is passed by value.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void SetMaskData([global::System.Runtime.InteropServices.InAttribute()] ref int pMask, [global::System.Runtime.InteropServices.InAttribute()] int nBit);
        /// <summary>
        /// A COM property's get and put share one dispatch ID and differ only by invoke kind, which
        /// is why both accessors below repeat ID 8.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern string LoadPattrenFileName
        {
            // The component returns a BSTR, which the marshaler converts into a managed string and
            // then frees. A null BSTR arrives as a null string.
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispIdAttribute(8)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // For the call, the setter's value is copied into a newly allocated BSTR that is freed
            // after the component returns. By COM convention the component must take its own copy
            // if it keeps the text.
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispIdAttribute(8)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// This is the same get/put pattern as LoadPattrenFileName, under dispatch ID 9. Late-bound
        /// callers that look the member up by name depend on the spelling exactly as written.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern string SavePattrenFileName
        {
            // Same BSTR-to-string conversion as the LoadPattrenFileName getter, including a null
            // BSTR becoming null.
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispIdAttribute(9)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // Same one-call BSTR allocation as the LoadPattrenFileName setter.
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispIdAttribute(9)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Two doubles are returned through out parameters. SetCenterMarkOffset takes the same pair
        /// by value, so values read here can be passed straight back, for example to restore an
        /// offset after an experiment.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern void GetCenterMarkOffset(out double dOffsetX, out double dOffsetY);
        /// <summary>
        /// Both doubles are passed by value and nothing is returned, so this call cannot report
        /// whether the component accepted the values.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern void SetCenterMarkOffset([global::System.Runtime.InteropServices.InAttribute()] double dOffsetX, [global::System.Runtime.InteropServices.InAttribute()] double dOffsetY);
        /// <summary>
        /// Same optional window coordinates as Disp, defaulting to -1 when omitted. DefMask returns
        /// nothing; DefMask2 below takes the same arguments and returns an int.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern void DefMask([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
        /// <summary>
        /// Takes no arguments and returns nothing; it has dispatch ID 13.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual extern void ShowPropertyPage();
        /// <summary>
        /// pArea is an input IUnknown and the method returns nothing. Any result the component
        /// produces has to come back through the object passed in, since [In] stops copy-back of
        /// the reference but not changes to the object it points to.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void GetPatternArea([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pArea);
        /// <summary>
        /// Like GetPatternIF, this returns two values as 32-bit ints through out parameters, with
        /// no pointer-sized type in the signature.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern void GetPatternAdrs(out int pPtnAdrs, out int pMskAdrs);
        /// <summary>
        /// Dispatch ID -552 is the standard ID OLE containers use for an About box command. It
        /// differs from the positive, sequential IDs of every other member here.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-552)]
        public virtual extern void AboutBox();
        /// <summary>
        /// Takes an IUnknown object and three ints, all as input. Of the three interfaces
        /// implemented explicitly below, only IFvxPattern3 includes this member.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual extern void PaintOnMask([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pObj, [global::System.Runtime.InteropServices.InAttribute()] int nScope, [global::System.Runtime.InteropServices.InAttribute()] int nBit, [global::System.Runtime.InteropServices.InAttribute()] int nOption);
        /// <summary>
        /// DefMask2 is the only method here that returns a value directly. None of the explicit
        /// blocks for IFvxPattern, IFvxPattern2 or IFvxPattern3 declares it, so it is reached
        /// through this public declaration or an interface that the public members implement.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        public virtual extern int DefMask2([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);

        /// <summary>
        /// Start of the explicit implementations for IFvxPattern. A call made through an
        /// IFvxPattern reference goes through that interface's vtable on the COM object, not
        /// through the public members above. These declarations must match the interface member for
        /// member, with the same signatures, or the type does not compile.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.GetErrReport(out int ErrRep);
        /// <summary>
        /// Same no-argument Load, reached only through an IFvxPattern reference.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.Load();
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.Save();
        /// <summary>
        /// Same raw IUnknown marshaling of the three inputs as the public MakePattern.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.MakePattern([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvxImage, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIRect, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvPos);
        /// <summary>
        /// Default values on an explicit implementation have no effect, because the method can only
        /// be called through the interface. A caller that omits the coordinates gets -1 from
        /// IFvxPattern's own declaration.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.Disp([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
        /// <summary>
        /// Returns the same pair of 32-bit ints as the public GetPatternIF.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.GetPatternIF(out int pIPattern, out int pIMask);
        /// <summary>
        /// As in the public version, `ref` with InAttribute passes the caller's int by address.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.SetMaskData([global::System.Runtime.InteropServices.InAttribute()] ref int pMask, [global::System.Runtime.InteropServices.InAttribute()] int nBit);
        /// <summary>
        /// These explicit accessors repeat the BStr marshaling of the public property, so string
        /// conversion is the same whichever path a caller takes.
        /// </summary>
        extern string global::CalnoNia.IFvxPattern.LoadPattrenFileName
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Same explicit BStr accessor pair, for the save file name.
        /// </summary>
        extern string global::CalnoNia.IFvxPattern.SavePattrenFileName
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// The explicit offset getter returns the same two doubles through out parameters.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.GetCenterMarkOffset(out double dOffsetX, out double dOffsetY);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.SetCenterMarkOffset([global::System.Runtime.InteropServices.InAttribute()] double dOffsetX, [global::System.Runtime.InteropServices.InAttribute()] double dOffsetY);
        /// <summary>
        /// As with Disp, the -1 defaults here are ignored; IFvxPattern's declaration supplies them.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern.DefMask([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);

        /// <summary>
        /// IFvxPattern2 block: it repeats all twelve IFvxPattern members and adds ShowPropertyPage,
        /// GetPatternArea, GetPatternAdrs and AboutBox. Each interface needs its own explicit set,
        /// because the COM object exposes a separate vtable per interface.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.GetErrReport(out int ErrRep);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.Load();
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.Save();
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.MakePattern([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvxImage, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIRect, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvPos);
        /// <summary>
        /// The defaults that apply here come from IFvxPattern2's declaration, not from these
        /// values.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.Disp([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.GetPatternIF(out int pIPattern, out int pIMask);
        /// <summary>
        /// The pointer-passing rule is the same as in the IFvxPattern block: the caller's int is
        /// read in place.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.SetMaskData([global::System.Runtime.InteropServices.InAttribute()] ref int pMask, [global::System.Runtime.InteropServices.InAttribute()] int nBit);
        /// <summary>
        /// Explicit BStr get/put for IFvxPattern2, matching the other interfaces.
        /// </summary>
        extern string global::CalnoNia.IFvxPattern2.LoadPattrenFileName
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Explicit BStr get/put for the save file name under IFvxPattern2.
        /// </summary>
        extern string global::CalnoNia.IFvxPattern2.SavePattrenFileName
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.GetCenterMarkOffset(out double dOffsetX, out double dOffsetY);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.SetCenterMarkOffset([global::System.Runtime.InteropServices.InAttribute()] double dOffsetX, [global::System.Runtime.InteropServices.InAttribute()] double dOffsetY);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.DefMask([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
        /// <summary>
        /// This is the first member not found in the IFvxPattern block; it is one of the four that
        /// IFvxPattern2 adds.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.ShowPropertyPage();
        /// <summary>
        /// Same input-only IUnknown area object as the public GetPatternArea.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.GetPatternArea([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pArea);
        /// <summary>
        /// Same two 32-bit int results as the public GetPatternAdrs.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.GetPatternAdrs(out int pPtnAdrs, out int pMskAdrs);
        /// <summary>
        /// AboutBox, reached through IFvxPattern2; the public declaration carries the -552 dispatch
        /// ID.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern2.AboutBox();

        /// <summary>
        /// IFvxPattern3 block: it repeats all sixteen IFvxPattern2 members in the same order and
        /// adds PaintOnMask at the end.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.GetErrReport(out int ErrRep);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.Load();
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.Save();
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.MakePattern([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvxImage, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIRect, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvPos);
        /// <summary>
        /// The omitted-argument defaults come from IFvxPattern3's declaration, not from these
        /// values.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.Disp([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.GetPatternIF(out int pIPattern, out int pIMask);
        /// <summary>
        /// Caller storage is again passed by address for the mask argument.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.SetMaskData([global::System.Runtime.InteropServices.InAttribute()] ref int pMask, [global::System.Runtime.InteropServices.InAttribute()] int nBit);
        /// <summary>
        /// Explicit BStr get/put for IFvxPattern3.
        /// </summary>
        extern string global::CalnoNia.IFvxPattern3.LoadPattrenFileName
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Explicit BStr get/put for the save file name under IFvxPattern3.
        /// </summary>
        extern string global::CalnoNia.IFvxPattern3.SavePattrenFileName
        {
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.GetCenterMarkOffset(out double dOffsetX, out double dOffsetY);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.SetCenterMarkOffset([global::System.Runtime.InteropServices.InAttribute()] double dOffsetX, [global::System.Runtime.InteropServices.InAttribute()] double dOffsetY);
        /// <summary>
        /// DefMask through IFvxPattern3. There is still no DefMask2 at this level.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.DefMask([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.ShowPropertyPage();
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.GetPatternArea([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pArea);
        /// <summary>
        /// Address pair as 32-bit ints, the same as in the other two interfaces.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.GetPatternAdrs(out int pPtnAdrs, out int pMskAdrs);
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.AboutBox();
        /// <summary>
        /// PaintOnMask is the single member IFvxPattern3 adds over IFvxPattern2. Its arguments are
        /// an IUnknown plus three by-value ints.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::CalnoNia.IFvxPattern3.PaintOnMask([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pObj, [global::System.Runtime.InteropServices.InAttribute()] int nScope, [global::System.Runtime.InteropServices.InAttribute()] int nBit, [global::System.Runtime.InteropServices.InAttribute()] int nOption);
    }
    /// <summary>
    /// COM interface identified by its GUID. FDual with FDispatchable means it can be called both
    /// through its vtable and through IDispatch. For vtable calls the runtime picks each slot by
    /// declaration order, so members must stay in the type library's order; moving or inserting one
    /// sends calls to the wrong native method. The dispatch IDs mirror those on FvxPatternClass.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.GuidAttribute("74CF802F-925C-11D5-8E38-00024404787B")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IFvxPattern
    {
        /// <summary>
        /// Method GetErrReport 
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        void GetErrReport(out int ErrRep);
        /// <summary>
        /// Method Load 
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        void Load();
        /// <summary>
        /// Method Save 
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        void Save();
        /// <summary>
        /// Method MakePattern 
        /// </summary>
        /// <param name="pIFvxImage">Mandatory IUnknown parameter.</param>
        /// <param name="pIRect">Mandatory IUnknown parameter.</param>
        /// <param name="pIFvPos">Mandatory IUnknown parameter.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        void MakePattern([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvxImage, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIRect, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pIFvPos);
        /// <summary>
        /// Method Disp 
        /// </summary>
        /// <param name="lWindowPosX">Optional Int32 parameter.</param>
        /// <param name="lWindowPosY">Optional Int32 parameter.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        void Disp([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
        /// <summary>
        /// Method GetPatternIF 
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        void GetPatternIF(out int pIPattern, out int pIMask);
        /// <summary>
        /// Method SetMaskData 
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        void SetMaskData([global::System.Runtime.InteropServices.InAttribute()] ref int pMask, [global::System.Runtime.InteropServices.InAttribute()] int nBit);
        /// <summary>
        /// Property LoadPattrenFileName 
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        string LoadPattrenFileName
        {
            // The getter and setter share dispatch ID 8 but each takes its own vtable slot, at
            // this property's place in the declaration order.
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispIdAttribute(8)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The marshaler allocates a BSTR for the new name and releases it once the call
            // returns.
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispIdAttribute(8)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Property SavePattrenFileName 
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        string SavePattrenFileName
        {
            // The save name uses dispatch ID 9 for both accessors, one slot each, after the
            // LoadPattrenFileName pair.
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispIdAttribute(9)]
            [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The same temporary BSTR handling as the load-name setter.
            [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispIdAttribute(9)]
            [param: global::System.Runtime.InteropServices.InAttribute()]
            [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Method GetCenterMarkOffset 
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        void GetCenterMarkOffset(out double dOffsetX, out double dOffsetY);
        /// <summary>
        /// Method SetCenterMarkOffset 
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        void SetCenterMarkOffset([global::System.Runtime.InteropServices.InAttribute()] double dOffsetX, [global::System.Runtime.InteropServices.InAttribute()] double dOffsetY);
        /// <summary>
        /// Method DefMask 
        /// </summary>
        /// <param name="lWindowPosX">Optional Int32 parameter.</param>
        /// <param name="lWindowPosY">Optional Int32 parameter.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        void DefMask([global::System.Runtime.InteropServices.InAttribute()] int lWindowPosX = -1, [global::System.Runtime.InteropServices.InAttribute()] int lWindowPosY = -1);
    }
    /// <summary>
    /// Sink helper implementing _IFvxPatternEvents. FHidden keeps it out of type-library browsers,
    /// and ClassInterfaceType.None exposes it to COM only through the event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _IFvxPatternEvents_SinkHelper :
        global::CalnoNia._IFvxPatternEvents
    {
        /// <summary>
        /// A public field so code outside the class can store the connection cookie for this sink.
        /// A cookie identifies one Advise connection at a connection point.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Internal constructor: only code in this assembly can create the sink.
        /// </summary>
        internal _IFvxPatternEvents_SinkHelper()
        {
            // Sets 0 explicitly as the starting value before any cookie is stored. The runtime
            // would already zero the field.
            this.m_dwCookie = 0;
        }
    }
    /// <summary>
    /// Sink helper for _IPatternPropEvents, with the same hidden, no-class-interface setup as the
    /// _IFvxPatternEvents helper.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _IPatternPropEvents_SinkHelper :
        global::CalnoNia._IPatternPropEvents
    {
        /// <summary>
        /// Holds this sink's connection cookie; it is public for the same reason as in the other
        /// helper.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Only code in this assembly can create this sink.
        /// </summary>
        internal _IPatternPropEvents_SinkHelper()
        {
            // Starts at 0 until a cookie is stored.
            this.m_dwCookie = 0;
        }
    }
    /// <summary>
    /// Event Provider Class for _IPatternPropEvents
    /// </summary>
    internal sealed partial class _IPatternPropEvents_EventProvider :
        global::System.IDisposable, _IPatternPropEvents_Event
    {
        /// <summary>
        /// Set by the constructor and queried by Init. It is the only state the provider has before
        /// Init runs.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Created empty by Init. As an ArrayList it holds entries typed as object, so readers must
        /// cast.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Filled by Init from FindConnectionPoint. It stays null if Init has not run or the lookup
        /// threw.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for _IPatternPropEvents by the interface's GUID, then
        /// creates the empty list. In this declaration FindConnectionPoint has no HRESULT return,
        /// so a container without that event interface throws. Both fields then stay null, because
        /// their assignments come after the call.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = default(global::System.Runtime.InteropServices.ComTypes.IConnectionPoint);
            // Copied into a local because FindConnectionPoint takes the GUID by ref, and a
            // property value such as Type.GUID cannot be passed by reference.
            global::System.Guid tempGuid = typeof(global::CalnoNia._IPatternPropEvents).GUID;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            this.m_ConnectionPoint = tempConnectionPoint;
            // Created only after a successful lookup, so when Init returns normally both fields
            // are set together.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Only casts and stores container, with no COM lookup, so both the connection point and
        /// the list stay null until Init runs. A COM object without IConnectionPointContainer makes
        /// the cast throw InvalidCastException here. A null container passes the cast and fails
        /// later, in Init.
        /// </summary>
        public _IPatternPropEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        /// <summary>
        /// Calls Cleanup first, then asks the runtime not to finalize this object, so finalization
        /// does not run after an explicit Dispose.
        /// </summary>
        public void Dispose()
        {
            this.Cleanup();
            global::System.GC.SuppressFinalize(this);
        }
    }
    /// <summary>
    /// Event Provider Class for _IFvxPatternEvents
    /// </summary>
    internal sealed partial class _IFvxPatternEvents_EventProvider :
        global::System.IDisposable, _IFvxPatternEvents_Event
    {
        /// <summary>
        /// The container comes from the constructor, and Init uses it to find the
        /// _IFvxPatternEvents connection point.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Created by Init and stores entries as object.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until Init's lookup succeeds.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Same sequence as the _IPatternPropEvents provider: look up the connection point by GUID,
        /// store it, then create the list. The GUID is that of _IFvxPatternEvents, the interface
        /// FvxPatternClass lists as its event source.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = default(global::System.Runtime.InteropServices.ComTypes.IConnectionPoint);
            // A local copy is needed for the ref parameter of FindConnectionPoint.
            global::System.Guid tempGuid = typeof(global::CalnoNia._IFvxPatternEvents).GUID;
            // Throws if the component exposes no connection point for this GUID, leaving both
            // fields null.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            this.m_ConnectionPoint = tempConnectionPoint;
            // Reached only after the lookup succeeded.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Stores the cast container without doing any lookup. An object lacking
        /// IConnectionPointContainer fails the cast here, and null is stored as is.
        /// </summary>
        public _IFvxPatternEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        /// <summary>
        /// Cleanup runs before finalization is suppressed. If Cleanup throws, SuppressFinalize is
        /// skipped and the exception reaches the caller.
        /// </summary>
        public void Dispose()
        {
            this.Cleanup();
            global::System.GC.SuppressFinalize(this);
        }
    }
}
