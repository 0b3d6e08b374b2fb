/*
 * A dispatch-only COM interop contract for a grid ActiveX control, with no managed implementation,
 * so every call is routed through IDispatch by DispId to the native object. Indexed properties
 * appear as get_/set_ method pairs that share one DispId and are told apart by the invoke kind
 * (property get versus property put). The index arguments (Row, Col, index) come first, and the
 * value being written comes last (p1 or p2). Optional object parameters travel as VARIANTs, so an
 * omitted argument reaches the control as a missing value. All grid state lives in the COM object,
 * not in this code.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace vsFlexLib
{
    /// <summary>
    /// Because the interface is InterfaceIsIDispatch, calls bind by DispId rather than vtable slot,
    /// so the member order here does not matter, but each DispId must match the control's
    /// dispinterface. The Guid names that dispinterface, and FHidden keeps it out of type-library
    /// browsers.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("8AE029D1-08E3-11D1-BAA2-444553540000"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _DvsFlexArray
    {
        /// <summary>
        /// Each property is declared as a getter and a setter that use the same DispId, here 100.
        /// SpecialName marks them as accessors of one indexed property, so set_ColWidth(2, 1500)
        /// becomes a property put on DispId 100 with Col = 2 and value 1500.
        /// </summary>
        [DispId(100), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int get_ColWidth(int Col);

        [DispId(100), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_ColWidth(int Col, int p1);

        /// <summary>
        /// DispIds are written in hex from here on: 0x65 is 101, directly after ColWidth's 100, and
        /// the series runs through 0x6b (107) for ColData.
        /// </summary>
        [DispId(0x65), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int get_RowHeight(int Row);

        [DispId(0x65), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_RowHeight(int Row, int p1);

        [DispId(0x66), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool get_MergeRow(int Row);

        [DispId(0x66), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_MergeRow(int Row, bool p1);

        [DispId(0x67), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool get_MergeCol(int Col);

        [DispId(0x67), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_MergeCol(int Col, bool p1);

        /// <summary>
        /// RowPosition and ColPosition are read-write properties with DispIds 0x68 and 0x69. Do not
        /// confuse them with the read-only RowPos and ColPos, which use the separate DispIds 0x72
        /// and 0x73.
        /// </summary>
        [DispId(0x68), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int get_RowPosition(int Row);

        [DispId(0x68), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_RowPosition(int Row, int p1);

        [DispId(0x69), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int get_ColPosition(int Col);

        [DispId(0x69), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_ColPosition(int Col, int p1);

        [DispId(0x6a), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int get_RowData(int Row);

        [DispId(0x6a), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_RowData(int Row, int p1);

        [DispId(0x6b), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int get_ColData(int Col);

        [DispId(0x6b), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_ColData(int Col, int p1);

        /// <summary>
        /// The Item string is marshalled as a BSTR. Row is an optional VARIANT, so callers may
        /// leave it out and the control receives a missing argument instead of a number.
        /// </summary>
        [DispId(90), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AddItem([MarshalAs(UnmanagedType.BStr)] string Item, [Optional, MarshalAs(UnmanagedType.Struct)] object Row);

        [DispId(0x5b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RemoveItem(int Row);

        /// <summary>
        /// The getter's string result comes back as a BSTR. The setter with DispId 0x6c takes both
        /// indexes first and the new text last (p2).
        /// </summary>
        [DispId(0x6c), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_TextMatrix(int Row, int Col);

        [DispId(0x6c), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_TextMatrix(int Row, int Col, [MarshalAs(UnmanagedType.BStr)] string p2);

        /// <summary>
        /// Both arguments are optional VARIANTs, so Clear() with no arguments, with only Where, or
        /// with both are all valid calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x5c)]
        void Clear([Optional, MarshalAs(UnmanagedType.Struct)] object Where, [MarshalAs(UnmanagedType.Struct), Optional] object What);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x5d)]
        void EditCell();

        /// <summary>
        /// Only a getter is declared for DispId 0x6d (109), so ValueMatrix is read-only through
        /// this interface. By contrast, TextMatrix has both accessors.
        /// </summary>
        [DispId(0x6d), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        double get_ValueMatrix(int Row, int Col);

        [DispId(110), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool get_IsSubtotal(int Row);

        [DispId(110), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_IsSubtotal(int Row, bool p1);

        /// <summary>
        /// Function is an enum, passed as its integer value. The eight arguments after it are
        /// optional VARIANTs, so any trailing subset can be left out. To skip one in the middle
        /// while setting a later one, use named arguments.
        /// </summary>
        [DispId(0x5e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Subtotal(SubtotalSettings Function, [MarshalAs(UnmanagedType.Struct), Optional] object GroupOn, [MarshalAs(UnmanagedType.Struct), Optional] object TotalOn, [Optional, MarshalAs(UnmanagedType.Struct)] object Format, [MarshalAs(UnmanagedType.Struct), Optional] object BackColor, [Optional, MarshalAs(UnmanagedType.Struct)] object ForeColor, [Optional, MarshalAs(UnmanagedType.Struct)] object FontBold, [Optional, MarshalAs(UnmanagedType.Struct)] object Caption, [MarshalAs(UnmanagedType.Struct), Optional] object MatchFrom);

        /// <summary>
        /// DispId -550 is the standard OLE dispatch id for Refresh. The control therefore answers
        /// it by convention, not through a custom id.
        /// </summary>
        [DispId(-550), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Refresh();

        /// <summary>
        /// Level is a 16-bit short, so values above 32767 cannot be passed.
        /// </summary>
        [DispId(0x5f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Outline(short Level);

        [DispId(0x6f), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        AlignmentSettings get_FixedAlignment(int Col);

        [DispId(0x6f), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_FixedAlignment(int Col, AlignmentSettings p1);

        /// <summary>
        /// RowIsVisible, ColIsVisible, RowPos and ColPos have getters only, so they report computed
        /// layout and cannot be assigned.
        /// </summary>
        [DispId(0x70), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool get_RowIsVisible(int Row);

        [DispId(0x71), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool get_ColIsVisible(int Col);

        [DispId(0x72), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int get_RowPos(int Row);

        [DispId(0x73), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int get_ColPos(int Col);

        [DispId(0x74), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool get_IsSelected(int Row);

        [DispId(0x74), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_IsSelected(int Row, bool p1);

        /// <summary>
        /// TextArray takes a single index instead of a row and column pair. It shares DispId 0x75
        /// between the BSTR getter and setter.
        /// </summary>
        [DispId(0x75), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_TextArray(int index);

        [DispId(0x75), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_TextArray(int index, [MarshalAs(UnmanagedType.BStr)] string p1);

        /// <summary>
        /// The collapsed state of a row is exchanged as the CollapsedSettings enum rather than a
        /// bool.
        /// </summary>
        [DispId(0x76), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        CollapsedSettings get_IsCollapsed(int Row);

        [DispId(0x76), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_IsCollapsed(int Row, CollapsedSettings p1);

        /// <summary>
        /// Row and Col are required, while RowSel and ColSel are optional VARIANTs. A call with
        /// only the first two passes missing for the others.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60)]
        void Select(int Row, int Col, [Optional, MarshalAs(UnmanagedType.Struct)] object RowSel, [MarshalAs(UnmanagedType.Struct), Optional] object ColSel);

        /// <summary>
        /// Col2 and Equal are optional, so AutoSize(3) sends only the column index 3 and leaves
        /// both remaining arguments missing.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x61)]
        void AutoSize(int Col1, [MarshalAs(UnmanagedType.Struct), Optional] object Col2, [Optional, MarshalAs(UnmanagedType.Struct)] object Equal);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x62)]
        void DataRefresh();

        /// <summary>
        /// Color is an OLE_COLOR carried as a 32-bit unsigned value. The six shorts follow in the
        /// fixed order left, top, right, bottom, vertical, horizontal.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x7c)]
        void CellBorder([ComAliasName("StdType.OLE_COLOR")] uint Color, short Left, short Top, short Right, short Bottom, short Vertical, short Horizontal);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x80)]
        void OleDrag();

        /// <summary>
        /// SaveGrid and LoadGrid pass the file name as a BSTR plus a SaveLoadSettings flag. Each
        /// returns the control's int result unchanged, and its meaning is not defined in this code.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x81)]
        int SaveGrid([MarshalAs(UnmanagedType.BStr)] string FileName, SaveLoadSettings SaveWhat);

        [DispId(130), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int LoadGrid([MarshalAs(UnmanagedType.BStr)] string FileName, SaveLoadSettings LoadWhat);

        /// <summary>
        /// The order matters here: the archive name comes first, then the file name, then the
        /// action enum. Both names are BSTRs, so swapping them still compiles.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x83)]
        void Archive([MarshalAs(UnmanagedType.BStr)] string arcFileName, [MarshalAs(UnmanagedType.BStr)] string FileName, ArchiveSettings Action);

        /// <summary>
        /// ArchiveInfo returns a VARIANT as object, so the caller has to check its runtime type
        /// before using it. The index argument is optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x84)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_ArchiveInfo([MarshalAs(UnmanagedType.BStr)] string ArcFile, ArchiveInfoSettings InfoType, [MarshalAs(UnmanagedType.Struct), Optional] object index);

        /// <summary>
        /// ColSort uses DispId 0x87 (135), ColFormat 0x89 (137) and ColDataType 0x8a (138). Each is
        /// a per-column read-write property whose value is an enum or a BSTR.
        /// </summary>
        [DispId(0x87), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        SortSettings get_ColSort(int Col);

        [DispId(0x87), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_ColSort(int Col, SortSettings p1);

        [DispId(0x89), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_ColFormat(int Col);

        [DispId(0x89), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_ColFormat(int Col, [MarshalAs(UnmanagedType.BStr)] string p1);

        [DispId(0x8a), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        DataTypeSettings get_ColDataType(int Col);

        [DispId(0x8a), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void set_ColDataType(int Col, DataTypeSettings p1);

        /// <summary>
        /// DispId -552 is the standard OLE dispatch id for AboutBox, which asks the control to show
        /// its own about dialog.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();
    }
}
