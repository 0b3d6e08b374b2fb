/*
 * Declares the COM interop types a .NET program needs to handle the events of a dispatch-based
 * control and to call one of its hidden interfaces. _DvsFlexArrayEvents lists the control's
 * outgoing events as an IDispatch interface, so each call is routed by the DispId on the method
 * rather than by its name or position. A delegate with the same parameters follows for each of its
 * 34 events. _DvsFlexString is a hidden dispatch interface that declares only AboutBox. By-ref
 * parameters let a handler write a value that is marshalled back to the caller when the call
 * returns.
 */
namespace vsFlexLib {
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// With ComImport the runtime binds this interface to the COM type registered under the Guid.
    /// The Guid and every DispId below must therefore match the type library. InterfaceIsIDispatch
    /// means each member is reached through IDispatch::Invoke rather than through a vtable slot.
    /// </summary>
    [TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [Guid("8AE029D2-08E3-11D1-BAA2-444553540000")]
    [ComImport()]
    [InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DvsFlexArrayEvents {
        
        /// <summary>
        /// DispIds 1 to 26 are specific to this control. Renaming or reordering these methods has
        /// no effect on dispatch, but changing a DispId attaches the method to a different event.
        /// PreserveSig with InternalCall means there is no managed body, and the runtime supplies
        /// the call.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SelChange();
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RowColChange();
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void EnterCell();
        
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void LeaveCell();
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Scroll();
        
        /// <summary>
        /// All three arguments are by ref, so a handler can set Cmp, and the new value goes back
        /// through the dispatch call. Row1 and Row2 are writable too.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Compare(ref int Row1, ref int Row2, ref short Cmp);
        
        /// <summary>
        /// DispIds -600 through -607 are the standard OLE stock-event identifiers for click,
        /// double-click, key and mouse events.
        /// </summary>
        [DispId(-600)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Click();
        
        [DispId(-601)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DblClick();
        
        /// <summary>
        /// KeyCode is by ref and Shift is by value. A handler can replace the key code, but any
        /// change it makes to Shift stays local.
        /// </summary>
        [DispId(-602)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyDown(ref short KeyCode, short Shift);
        
        [DispId(-603)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyPress(ref short KeyAscii);
        
        [DispId(-604)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyUp(ref short KeyCode, short Shift);
        
        /// <summary>
        /// X and Y carry the OLE_XPOS_PIXELS and OLE_YPOS_PIXELS aliases, which mark them as pixel
        /// coordinates. They are plain ints passed by value, unlike the float by-ref coordinates of
        /// OLEDragOver.
        /// </summary>
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseDown(short Button, short Shift, [ComAliasName("StdType.OLE_XPOS_PIXELS")] int X, [ComAliasName("StdType.OLE_YPOS_PIXELS")] int Y);
        
        [DispId(-606)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseMove(short Button, short Shift, [ComAliasName("StdType.OLE_XPOS_PIXELS")] int X, [ComAliasName("StdType.OLE_YPOS_PIXELS")] int Y);
        
        [DispId(-607)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseUp(short Button, short Shift, [ComAliasName("StdType.OLE_XPOS_PIXELS")] int X, [ComAliasName("StdType.OLE_YPOS_PIXELS")] int Y);
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void UserResized(int Row, int Col);
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Collapsed();
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AfterEdit(int Row, int Col);
        
        /// <summary>
        /// Row and Col are inputs only. Cancel is the one by-ref argument, so it is the only value
        /// a handler can hand back. Validate and BeforeDataRefresh use the same Cancel pattern.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeEdit(int Row, int Col, ref bool Cancel);
        
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyPressEdit(int Row, int Col, ref short KeyAscii);
        
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Validate(int Row, int Col, ref bool Cancel);
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeDataRefresh(ref bool Cancel);
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AfterDataRefresh();
        
        /// <summary>
        /// The seven ints are passed by value and only Done is by ref, so Done is the only channel
        /// back to the caller. hDC is declared as a 32-bit int.
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DrawCell(int hDC, int Row, int Col, int Left, int Top, int Right, int Bottom, ref bool Done);
        
        /// <summary>
        /// Data is marshalled as a COM interface pointer and passed by ref, so a handler may
        /// replace the object reference as well as call into it. AllowedEffects is writable too.
        /// </summary>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEStartDrag([MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int AllowedEffects);
        
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEGiveFeedback(ref int Effect, ref bool DefaultCursors);
        
        [DispId(18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLESetData([MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref short DataFormat);
        
        [DispId(19)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLECompleteDrag(ref int Effect);
        
        /// <summary>
        /// Every argument is by ref, including Button, Shift and the coordinates. X and Y are
        /// floats without the pixel aliases the mouse events use. State is the one extra argument
        /// compared with OLEDragDrop.
        /// </summary>
        [DispId(20)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEDragOver([MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float X, ref float Y, ref short State);
        
        [DispId(21)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OLEDragDrop([MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float X, ref float Y);
        
        /// <summary>
        /// This has the same shape as KeyDown, with Row and Col added as by-value inputs in front.
        /// </summary>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyDownEdit(int Row, int Col, ref short KeyCode, short Shift);
        
        [DispId(23)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyUpEdit(int Row, int Col, ref short KeyCode, short Shift);
        
        [DispId(24)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforePageBreak(int Row, ref bool BreakOK);
        
        /// <summary>
        /// HeaderRow is by ref and is the only way the handler returns a row number for the given
        /// Row. Row itself is read-only to the handler.
        /// </summary>
        [DispId(25)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void GetHeaderRow(int Row, ref int HeaderRow);
        
        /// <summary>
        /// ErrorCode arrives by value, and ShowMsgBox, passed by ref, is the only value a handler
        /// can return.
        /// </summary>
        [DispId(26)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Error(int ErrorCode, ref bool ShowMsgBox);
    }

    /// <summary>
    /// Each delegate below copies the parameter list of the interface method named by its suffix,
    /// including ref modifiers, MarshalAs and ComAliasName. A handler of that type can therefore be
    /// called with exactly the arguments that method receives. ComVisible(false) keeps these
    /// delegates out of any type library exported from this assembly.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_AfterDataRefreshEventHandler();

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_AfterEditEventHandler(int Row, int Col);

    /// <summary>
    /// The ref on Cancel must stay. Without it the signature would no longer match
    /// BeforeDataRefresh, and a value set by the handler would not reach the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_BeforeDataRefreshEventHandler(ref bool Cancel);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_BeforeEditEventHandler(int Row, int Col, ref bool Cancel);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_BeforePageBreakEventHandler(int Row, ref bool BreakOK);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_ClickEventHandler();

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_CollapsedEventHandler();

    /// <summary>
    /// Compare is matched with every argument by ref, so the delegate can set Cmp just as the
    /// interface method can.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_CompareEventHandler(ref int Row1, ref int Row2, ref short Cmp);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_DblClickEventHandler();

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_DrawCellEventHandler(int hDC, int Row, int Col, int Left, int Top, int Right, int Bottom, ref bool Done);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_EnterCellEventHandler();

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_ErrorEventHandler(int ErrorCode, ref bool ShowMsgBox);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_GetHeaderRowEventHandler(int Row, ref int HeaderRow);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_KeyDownEditEventHandler(int Row, int Col, ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_KeyDownEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_KeyPressEditEventHandler(int Row, int Col, ref short KeyAscii);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_KeyPressEventHandler(ref short KeyAscii);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_KeyUpEditEventHandler(int Row, int Col, ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_KeyUpEventHandler(ref short KeyCode, short Shift);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_LeaveCellEventHandler();

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("StdType.OLE_XPOS_PIXELS")] int X, [ComAliasName("StdType.OLE_YPOS_PIXELS")] int Y);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("StdType.OLE_XPOS_PIXELS")] int X, [ComAliasName("StdType.OLE_YPOS_PIXELS")] int Y);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("StdType.OLE_XPOS_PIXELS")] int X, [ComAliasName("StdType.OLE_YPOS_PIXELS")] int Y);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_OLECompleteDragEventHandler(ref int Effect);

    /// <summary>
    /// MarshalAs(UnmanagedType.Interface) is kept on Data so the DataObject reference is marshalled
    /// as a COM interface pointer, as in OLEDragDrop.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_OLEDragDropEventHandler([MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float X, ref float Y);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_OLEDragOverEventHandler([MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float X, ref float Y, ref short State);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_OLEGiveFeedbackEventHandler(ref int Effect, ref bool DefaultCursors);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_OLESetDataEventHandler([MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref short DataFormat);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_OLEStartDragEventHandler([MarshalAs(UnmanagedType.Interface)] ref DataObject Data, ref int AllowedEffects);

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_RowColChangeEventHandler();

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_ScrollEventHandler();

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_SelChangeEventHandler();

    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_UserResizedEventHandler(int Row, int Col);

    /// <summary>
    /// This matches Validate: Row and Col by value, with Cancel as the only by-ref result.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DvsFlexArrayEvents_ValidateEventHandler(int Row, int Col, ref bool Cancel);
    
    /// <summary>
    /// FHidden marks the interface as hidden from type browsers, while FDispatchable and
    /// InterfaceIsIDispatch make it late-bound through IDispatch like the event interface.
    /// DefaultMember names _Text as the member used for default-member access.
    /// </summary>
    [TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [Guid("8AE029D4-08E3-11D1-BAA2-444553540000")]
    [ComImport()]
    [InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [DefaultMember("_Text")]
    public interface _DvsFlexString {
        
        /// <summary>
        /// -552 is the standard OLE DispId for AboutBox, so callers can invoke it by that
        /// identifier through IDispatch.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();
    }
}
