/*
 * Declares the two creatable control classes that stand behind the grid and string coclass
 * interfaces. Their members carry no managed logic: each call is forwarded to the running COM
 * object by dispatch id. In the grid class, each indexed property is a get_ and set_ method pair
 * marked SpecialName that shares one DispId. The getter takes the index arguments, and the setter
 * takes the same indexes followed by the new value. Methods with optional VARIANT arguments sit
 * among the properties, and the events declared last are wired through the source interface named
 * in ComSourceInterfaces, whose string is a null-separated list ended by a double null.
 */
namespace vsFlexLib {
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// COM coclass wrapper: instances are created through COM, and the FLicensed flag means
    /// creation needs a valid runtime license for the component. Members are extern and dispatched
    /// by the runtime to the COM object, so there is no managed body to change; only signatures and
    /// attributes matter.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("8AE029D3-08E3-11D1-BAA2-444553540000")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FControl | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfaces("vsFlexLib._DvsFlexArrayEvents\0\0")]
    public class vsFlexArrayClass : _DvsFlexArray, vsFlexArray, _DvsFlexArrayEvents_Event {
        
        /// <summary>
        /// Every member is PreserveSig plus InternalCall: the runtime routes the call to the COM
        /// interface slot, and the declared signature must match the type library exactly or calls
        /// land on the wrong slot or corrupt the stack.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(100)]
        public virtual extern int get_ColWidth(int Col);
        
        /// <summary>
        /// This is the setter for the same property as get_ColWidth, which is why DispId 100
        /// repeats. Col comes first and p1 carries the value to store, so set_ColWidth(2, w) writes
        /// w for column 2, and get_ColWidth(2) reads that same property for column 2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(100)]
        public virtual extern void set_ColWidth(int Col, int p1);
        
        /// <summary>
        /// RowHeight is the row counterpart of ColWidth under DispId 101. Like every indexed getter
        /// in this class, it takes only the index and returns the int for that row.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(101)]
        public virtual extern int get_RowHeight(int Row);
        
        /// <summary>
        /// The DispId must match get_RowHeight. If the two ids drifted apart, reading and writing
        /// the row height would address two different dispatch members of the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(101)]
        public virtual extern void set_RowHeight(int Row, int p1);
        
        /// <summary>
        /// MergeRow is a per-row flag under DispId 102. That id is shared only by this getter and
        /// set_MergeRow below, so a row index is the whole key for the value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(102)]
        public virtual extern bool get_MergeRow(int Row);
        
        /// <summary>
        /// Writes the MergeRow flag. Row selects the row and p1 is the bool to store, in the same
        /// index-then-value order every setter in this class uses.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(102)]
        public virtual extern void set_MergeRow(int Row, bool p1);
        
        /// <summary>
        /// This is the column counterpart of MergeRow under DispId 103. It is indexed by column
        /// rather than by row and also returns a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(103)]
        public virtual extern bool get_MergeCol(int Col);
        
        /// <summary>
        /// This setter is paired with get_MergeCol. Col comes first and the bool second, so
        /// set_MergeCol(1, true) sets the flag for column 1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(103)]
        public virtual extern void set_MergeCol(int Col, bool p1);
        
        /// <summary>
        /// RowPosition and ColPosition (ids 104 and 105) are separate properties from RowPos and
        /// ColPos (ids 114 and 115); the read-write pair here and the read-only pair further down
        /// must not be merged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(104)]
        public virtual extern int get_RowPosition(int Row);
        
        /// <summary>
        /// Writes RowPosition for the given row. Row and p1 are both plain ints passed to the
        /// control under id 104, so calling set_RowPosition(3, 0) means index 3 and value 0, never
        /// the reverse.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(104)]
        public virtual extern void set_RowPosition(int Row, int p1);
        
        /// <summary>
        /// ColPosition is read by column index under id 105. It is kept apart from get_ColPos,
        /// whose id of 115 has no setter at all.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(105)]
        public virtual extern int get_ColPosition(int Col);
        
        /// <summary>
        /// This is the setter for ColPosition. No set_ColPos is declared, so this id-105 property
        /// is the only column-position property here that can be assigned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(105)]
        public virtual extern void set_ColPosition(int Col, int p1);
        
        /// <summary>
        /// RowData holds an int per row under id 106. It is typed as int rather than as a VARIANT,
        /// so only integer values cross the boundary through this property.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(106)]
        public virtual extern int get_RowData(int Row);
        
        /// <summary>
        /// Stores p1 as the RowData for Row. Because the declared type is int, a managed caller
        /// cannot attach an object reference to a row through this setter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(106)]
        public virtual extern void set_RowData(int Row, int p1);
        
        /// <summary>
        /// ColData mirrors RowData for columns under id 107 and is also a plain int per index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(107)]
        public virtual extern int get_ColData(int Col);
        
        /// <summary>
        /// This setter is paired with get_ColData. Col is first and the int value is second,
        /// matching the getter's index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(107)]
        public virtual extern void set_ColData(int Col, int p1);

        /// <summary>
        /// Row is declared Optional and marshalled as a VARIANT, so it can be left out from COM
        /// callers; from C# pass Type.Missing to omit it rather than null, since null marshals as
        /// an empty VARIANT, not a missing one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(90)]
        public virtual extern void AddItem([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Item, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Row);

        /// <summary>
        /// RemoveItem takes a required int Row, unlike AddItem, whose row is an optional VARIANT. A
        /// row must therefore always be named: after the example's calls, RemoveItem(1) targets the
        /// same index the example passed with "second".
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(91)]
        public virtual extern void RemoveItem(int Row);
        
        /// <summary>
        /// TextMatrix is indexed by both Row and Col, so both values form one property key under
        /// DispId 108.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(108)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string get_TextMatrix(int Row, int Col);
        
        /// <summary>
        /// The string crosses the boundary as a BSTR; the marshaller allocates and frees it on each
        /// call, so a loop over many cells pays that cost per cell.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(108)]
        public virtual extern void set_TextMatrix(int Row, int Col, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string p2);

        /// <summary>
        /// Both Where and What are optional VARIANTs; pass Type.Missing to leave either one out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(92)]
        public virtual extern void Clear([System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Where, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object What);

        /// <summary>
        /// EditCell takes no arguments and returns nothing, so nothing in the call itself names a
        /// cell. Any cell it affects comes from state the control already holds, such as a prior
        /// Select call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(93)]
        public virtual extern void EditCell();
        
        /// <summary>
        /// ValueMatrix has only a getter at id 109, so cell values are written as text through
        /// TextMatrix.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(109)]
        public virtual extern double get_ValueMatrix(int Row, int Col);
        
        /// <summary>
        /// IsSubtotal reads a per-row bool under id 110. The Subtotal method at id 94 is a separate
        /// dispatch member, not an accessor of this property.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(110)]
        public virtual extern bool get_IsSubtotal(int Row);
        
        /// <summary>
        /// This is the setter for IsSubtotal: Row selects the row and p1 is the flag stored for it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(110)]
        public virtual extern void set_IsSubtotal(int Row, bool p1);

        /// <summary>
        /// Only Function is required; the other eight arguments are optional VARIANTs and are
        /// passed by position, so their order must stay as declared.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(94)]
        public virtual extern void Subtotal(SubtotalSettings Function, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object GroupOn, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object TotalOn, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Format, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object BackColor, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ForeColor, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object FontBold, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Caption, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object MatchFrom);

        /// <summary>
        /// Negative DispIds such as -550 and -552 are standard OLE dispatch ids (refresh and about
        /// box) and are fixed by the OLE convention, not by this library.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(-550)]
        public virtual extern void Refresh();

        /// <summary>
        /// Level is a short, matching a 16-bit integer in the type library; widening it to int
        /// would change the call signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(95)]
        public virtual extern void Outline(short Level);
        
        /// <summary>
        /// FixedAlignment returns the AlignmentSettings enum for a column. An enum marshals as its
        /// underlying integer, so changing that enum's member values would change the numbers the
        /// control receives and returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(111)]
        public virtual extern AlignmentSettings get_FixedAlignment(int Col);
        
        /// <summary>
        /// This setter is paired with get_FixedAlignment under id 111. Col comes first and the
        /// AlignmentSettings value second.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(111)]
        public virtual extern void set_FixedAlignment(int Col, AlignmentSettings p1);
        
        /// <summary>
        /// RowIsVisible is read-only, because id 112 has only this getter. Row visibility therefore
        /// cannot be assigned through this property.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(112)]
        public virtual extern bool get_RowIsVisible(int Row);
        
        /// <summary>
        /// ColIsVisible at id 113 likewise has no setter. It answers for a single column index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(113)]
        public virtual extern bool get_ColIsVisible(int Col);
        
        /// <summary>
        /// RowPos at id 114 is read-only. It is a separate dispatch member from the writable
        /// RowPosition at id 104.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(114)]
        public virtual extern int get_RowPos(int Row);
        
        /// <summary>
        /// ColPos at id 115 is the column counterpart of RowPos and is also read-only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(115)]
        public virtual extern int get_ColPos(int Col);
        
        /// <summary>
        /// IsSelected reads a per-row bool under id 116. It is indexed by row only, with no column
        /// argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(116)]
        public virtual extern bool get_IsSelected(int Row);
        
        /// <summary>
        /// This is the setter for IsSelected. It takes one Row and one bool, so selection through
        /// this property is changed one row per call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(116)]
        public virtual extern void set_IsSelected(int Row, bool p1);
        
        /// <summary>
        /// TextArray takes a single flat index rather than a row and column pair.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(117)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string get_TextArray(int index);
        
        /// <summary>
        /// This setter for TextArray uses id 117. index is the same single int the getter takes,
        /// and p1 is marshalled as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(117)]
        public virtual extern void set_TextArray(int index, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string p1);
        
        /// <summary>
        /// IsCollapsed returns the CollapsedSettings enum rather than a bool, so compare the result
        /// against that enum's members rather than against true or false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(118)]
        public virtual extern CollapsedSettings get_IsCollapsed(int Row);
        
        /// <summary>
        /// This setter is paired with get_IsCollapsed under id 118. Row comes first and the
        /// CollapsedSettings value second.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(118)]
        public virtual extern void set_IsCollapsed(int Row, CollapsedSettings p1);

        /// <summary>
        /// Row and Col are required; RowSel and ColSel are optional VARIANTs, so omit them with
        /// Type.Missing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(96)]
        public virtual extern void Select(int Row, int Col, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object RowSel, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ColSel);

        /// <summary>
        /// Col1 is a required int, while Col2 and Equal are optional VARIANTs. A call such as
        /// AutoSize(0, Type.Missing, Type.Missing) therefore passes only the first column and
        /// leaves the other two arguments out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(97)]
        public virtual extern void AutoSize(int Col1, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Col2, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Equal);

        /// <summary>
        /// DataRefresh takes no arguments under id 98. It is a different dispatch member from
        /// Refresh at the standard id -550, and the two ids must not be swapped.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(98)]
        public virtual extern void DataRefresh();

        /// <summary>
        /// Color is an OLE_COLOR carried as an unsigned 32-bit value; the six shorts follow it in
        /// the order left, top, right, bottom, vertical, horizontal, and swapping any two changes
        /// which border is drawn.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(124)]
        public virtual extern void CellBorder([System.Runtime.InteropServices.ComAliasName("StdType.OLE_COLOR")] uint Color, short Left, short Top, short Right, short Bottom, short Vertical, short Horizontal);

        /// <summary>
        /// OleDrag at id 128 takes no arguments and returns nothing. The OLE drag events declared
        /// further down, such as OLEStartDrag, are delivered separately through the event source
        /// interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(128)]
        public virtual extern void OleDrag();

        /// <summary>
        /// SaveGrid and LoadGrid return an int result from the component rather than throwing for
        /// every outcome, so callers should check the value returned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(129)]
        public virtual extern int SaveGrid([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, SaveLoadSettings SaveWhat);

        /// <summary>
        /// LoadGrid mirrors SaveGrid, with the same BSTR file name and SaveLoadSettings argument.
        /// Only the id differs, 130 instead of 129, so swapping the ids would make a load call
        /// save.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(130)]
        public virtual extern int LoadGrid([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, SaveLoadSettings LoadWhat);

        /// <summary>
        /// Archive takes two BSTR file names followed by the action; arcFileName and FileName are
        /// distinct, so their order matters.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(131)]
        public virtual extern void Archive([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string arcFileName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, ArchiveSettings Action);
        
        /// <summary>
        /// ArchiveInfo returns a VARIANT, so callers must cast the result according to the InfoType
        /// they asked for; index is optional.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(132)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object get_ArchiveInfo([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ArcFile, ArchiveInfoSettings InfoType, [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object index);
        
        /// <summary>
        /// ColSort reads a SortSettings value per column under id 135.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(135)]
        public virtual extern SortSettings get_ColSort(int Col);
        
        /// <summary>
        /// This is the setter for ColSort. Col comes first and the SortSettings value second,
        /// stored for that column.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(135)]
        public virtual extern void set_ColSort(int Col, SortSettings p1);
        
        /// <summary>
        /// ColFormat is read and written as a BSTR under the shared id 137.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(137)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string get_ColFormat(int Col);
        
        /// <summary>
        /// This is the setter for ColFormat. Col selects the column and p1 is the format string
        /// marshalled as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(137)]
        public virtual extern void set_ColFormat(int Col, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string p1);
        
        /// <summary>
        /// ColDataType reads a DataTypeSettings value per column under id 138.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(138)]
        public virtual extern DataTypeSettings get_ColDataType(int Col);
        
        /// <summary>
        /// This setter is paired with get_ColDataType. Col comes first and the enum value second.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(138)]
        public virtual extern void set_ColDataType(int Col, DataTypeSettings p1);

        /// <summary>
        /// Uses the standard about-box id -552. The string class below declares the same method
        /// with the same id, so both controls answer it in the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(-552)]
        public virtual extern void AboutBox();

        /// <summary>
        /// The control's events, joined to its connection point through _DvsFlexArrayEvents_Event.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_AfterDataRefreshEventHandler AfterDataRefresh;
        /// <summary>
        /// Each event has its own delegate type. A handler must match that specific delegate's
        /// parameter list, not a signature shared with other events.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_AfterEditEventHandler AfterEdit;
        /// <summary>
        /// BeforeDataRefresh and AfterDataRefresh are two separate events with separate delegates.
        /// A handler on one is not called for the other.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_BeforeDataRefreshEventHandler BeforeDataRefresh;
        /// <summary>
        /// BeforeEdit and AfterEdit are likewise distinct events, each with its own handler type.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_BeforeEditEventHandler BeforeEdit;
        public virtual extern event _DvsFlexArrayEvents_BeforePageBreakEventHandler BeforePageBreak;
        /// <summary>
        /// The example attaches a parameterless lambda whose body is a void call. That is only
        /// possible because this delegate takes no arguments and returns void.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_ClickEventHandler Click;
        public virtual extern event _DvsFlexArrayEvents_CollapsedEventHandler Collapsed;
        public virtual extern event _DvsFlexArrayEvents_CompareEventHandler Compare;
        /// <summary>
        /// DblClick is a separate event from Click. A handler on Click is not attached to double
        /// clicks through this declaration.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_DblClickEventHandler DblClick;
        public virtual extern event _DvsFlexArrayEvents_DrawCellEventHandler DrawCell;
        public virtual extern event _DvsFlexArrayEvents_EnterCellEventHandler EnterCell;
        public virtual extern event _DvsFlexArrayEvents_ErrorEventHandler Error;
        public virtual extern event _DvsFlexArrayEvents_GetHeaderRowEventHandler GetHeaderRow;
        /// <summary>
        /// The Edit variants of the key events are separate events from KeyDown, KeyPress and
        /// KeyUp, each with its own delegate.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_KeyDownEditEventHandler KeyDownEdit;
        /// <summary>
        /// KeyDown has its own delegate type, distinct from KeyDownEdit above, so the two cannot
        /// share a handler unless their delegate signatures match.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_KeyDownEventHandler KeyDown;
        public virtual extern event _DvsFlexArrayEvents_KeyPressEditEventHandler KeyPressEdit;
        public virtual extern event _DvsFlexArrayEvents_KeyPressEventHandler KeyPress;
        public virtual extern event _DvsFlexArrayEvents_KeyUpEditEventHandler KeyUpEdit;
        public virtual extern event _DvsFlexArrayEvents_KeyUpEventHandler KeyUp;
        public virtual extern event _DvsFlexArrayEvents_LeaveCellEventHandler LeaveCell;
        /// <summary>
        /// The three mouse events each have their own handler type. A handler for MouseDown must
        /// match its delegate, not the MouseMove or MouseUp one.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_MouseDownEventHandler MouseDown;
        public virtual extern event _DvsFlexArrayEvents_MouseMoveEventHandler MouseMove;
        public virtual extern event _DvsFlexArrayEvents_MouseUpEventHandler MouseUp;
        /// <summary>
        /// The OLE drag-and-drop events are declared one per stage, each with its own delegate
        /// type.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_OLECompleteDragEventHandler OLECompleteDrag;
        public virtual extern event _DvsFlexArrayEvents_OLEDragDropEventHandler OLEDragDrop;
        public virtual extern event _DvsFlexArrayEvents_OLEDragOverEventHandler OLEDragOver;
        public virtual extern event _DvsFlexArrayEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback;
        public virtual extern event _DvsFlexArrayEvents_OLESetDataEventHandler OLESetData;
        public virtual extern event _DvsFlexArrayEvents_OLEStartDragEventHandler OLEStartDrag;
        /// <summary>
        /// RowColChange and SelChange, declared below, are separate events with separate delegate
        /// types.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_RowColChangeEventHandler RowColChange;
        public virtual extern event _DvsFlexArrayEvents_ScrollEventHandler Scroll;
        public virtual extern event _DvsFlexArrayEvents_SelChangeEventHandler SelChange;
        public virtual extern event _DvsFlexArrayEvents_UserResizedEventHandler UserResized;
        /// <summary>
        /// This is the last event in the class. Each event name must match a member of the source
        /// interface named in ComSourceInterfaces for handlers to be connected.
        /// </summary>
        public virtual extern event _DvsFlexArrayEvents_ValidateEventHandler Validate;
    }
    
    /// <summary>
    /// Second licensed coclass; it has the same creation rules as the array class and exposes only
    /// AboutBox directly, with everything else reached through its interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("8AE029D6-08E3-11D1-BAA2-444553540000")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FControl | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfaces("vsFlexLib._DvsFlexStringEvents\0\0")]
    [System.Reflection.DefaultMember("_Text")]
    public class vsFlexStringClass : _DvsFlexString, vsFlexString, _DvsFlexStringEvents_Event {

        /// <summary>
        /// The string class uses the same standard -552 id as the grid's AboutBox. Its
        /// DefaultMember attribute names _Text, which is not declared in this class body, so
        /// late-bound default access relies on the interfaces the class implements.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(-552)]
        public virtual extern void AboutBox();
    }
}
