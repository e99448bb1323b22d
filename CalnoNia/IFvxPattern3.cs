/*
 * Extends the pattern interface with PaintOnMask under a new interface identifier. The runtime
 * builds a COM interface's vtable only from the members declared in that interface itself. For
 * that reason every inherited member is repeated here, in the same order and with the same
 * dispatch identifiers. The new member is declared last, so it takes the slot after all the
 * repeated ones.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace CalnoNia
{
    /// <summary>
    /// A cast to this type queries for this Guid, so it succeeds only on objects implementing this
    /// newer version.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("A70F5796-A7B5-42B7-9D8F-3005D0299781")]
    public interface IFvxPattern3 : IFvxPattern2
    {
        /// <summary>
        /// Declaration order fixes vtable slots, so moving or removing a repeated member shifts
        /// every later slot and misroutes early-bound calls.
        /// </summary>
        [DispId(1)]
        void GetErrReport(out int ErrRep);

        [DispId(2)]
        void Load();

        [DispId(3)]
        void Save();

        [DispId(4)]
        void MakePattern([MarshalAs(UnmanagedType.IUnknown), In] object pIFvxImage, [MarshalAs(UnmanagedType.IUnknown), In] object pIRect, [MarshalAs(UnmanagedType.IUnknown), In] object pIFvPos);

        [DispId(5)]
        void Disp([In] int lWindowPosX = -1, [In] int lWindowPosY = -1);

        [DispId(6)]
        void GetPatternIF(out int pIPattern, out int pIMask);

        [DispId(7)]
        void SetMaskData([In] ref int pMask, [In] int nBit);

        [DispId(8)]
        string LoadPattrenFileName {
            [DispId(8)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;

            [DispId(8)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(9)]
        string SavePattrenFileName {
            [DispId(9)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;

            [DispId(9)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(10)]
        void GetCenterMarkOffset(out double dOffsetX, out double dOffsetY);

        [DispId(11)]
        void SetCenterMarkOffset([In] double dOffsetX, [In] double dOffsetY);

        [DispId(12)]
        void DefMask([In] int lWindowPosX = -1, [In] int lWindowPosY = -1);

        [DispId(13)]
        void ShowPropertyPage();

        /// <summary>
        /// The area object is passed in as IUnknown and is not returned through this parameter.
        /// </summary>
        [DispId(14)]
        void GetPatternArea([In, MarshalAs(UnmanagedType.IUnknown)] object pArea);

        [DispId(15)]
        void GetPatternAdrs(out int pPtnAdrs, out int pMskAdrs);

        /// <summary>
        /// The About box keeps its reserved identifier here as in the base interface.
        /// </summary>
        [DispId(-552)]
        void AboutBox();

        /// <summary>
        /// This is the only member not repeated from IFvxPattern2, and it uses the next free
        /// dispatch identifier, 16.
        /// </summary>
        [DispId(16)]
        void PaintOnMask([In, MarshalAs(UnmanagedType.IUnknown)] object pObj, [In] int nScope, [In] int nBit, [In] int nOption);
    }
}
