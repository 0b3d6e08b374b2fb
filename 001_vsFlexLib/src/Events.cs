/*
 * Exposes the array control's COM events as ordinary .NET events. Code subscribes through the
 * event interface, and the provider class turns each add or remove into a ComEventsHelper call on
 * the stored control object. Each call is keyed by the GUID of _DvsFlexArrayEvents and by the
 * DispId of the method that has the same name as the event. Each accessor passes only the handler,
 * and the compiler supplies the event name, so that name is the only link between an event and its
 * DispId. The string control's event interface is declared with no members.
 */
namespace vsFlexLib {
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Managed view of the control's events: one event per _DvsFlexArrayEvents method, each typed by
    /// the delegate of the same name. The runtime creates the provider below with the control object
    /// and routes every add and remove on the control through it.
    /// </summary>
    [ComEventInterface(typeof(_DvsFlexArrayEvents), typeof(_DvsFlexArrayEvents_EventProvider))]
    public interface _DvsFlexArrayEvents_Event {
        /// <summary>
        /// Each event name here must equal a method name on _DvsFlexArrayEvents, because the
        /// provider looks up the DispId by that name; an event renamed on its own would fail on
        /// every add and remove.
        /// </summary>
        event _DvsFlexArrayEvents_AfterDataRefreshEventHandler AfterDataRefresh;
        event _DvsFlexArrayEvents_AfterEditEventHandler AfterEdit;
        event _DvsFlexArrayEvents_BeforeDataRefreshEventHandler BeforeDataRefresh;
        event _DvsFlexArrayEvents_BeforeEditEventHandler BeforeEdit;
        event _DvsFlexArrayEvents_BeforePageBreakEventHandler BeforePageBreak;
        event _DvsFlexArrayEvents_ClickEventHandler Click;
        event _DvsFlexArrayEvents_CollapsedEventHandler Collapsed;
        event _DvsFlexArrayEvents_CompareEventHandler Compare;
        event _DvsFlexArrayEvents_DblClickEventHandler DblClick;
        event _DvsFlexArrayEvents_DrawCellEventHandler DrawCell;
        event _DvsFlexArrayEvents_EnterCellEventHandler EnterCell;
        event _DvsFlexArrayEvents_ErrorEventHandler Error;
        event _DvsFlexArrayEvents_GetHeaderRowEventHandler GetHeaderRow;
        event _DvsFlexArrayEvents_KeyDownEditEventHandler KeyDownEdit;
        event _DvsFlexArrayEvents_KeyDownEventHandler KeyDown;
        event _DvsFlexArrayEvents_KeyPressEditEventHandler KeyPressEdit;
        event _DvsFlexArrayEvents_KeyPressEventHandler KeyPress;
        event _DvsFlexArrayEvents_KeyUpEditEventHandler KeyUpEdit;
        event _DvsFlexArrayEvents_KeyUpEventHandler KeyUp;
        event _DvsFlexArrayEvents_LeaveCellEventHandler LeaveCell;
        event _DvsFlexArrayEvents_MouseDownEventHandler MouseDown;
        event _DvsFlexArrayEvents_MouseMoveEventHandler MouseMove;
        event _DvsFlexArrayEvents_MouseUpEventHandler MouseUp;
        event _DvsFlexArrayEvents_OLECompleteDragEventHandler OLECompleteDrag;
        event _DvsFlexArrayEvents_OLEDragDropEventHandler OLEDragDrop;
        event _DvsFlexArrayEvents_OLEDragOverEventHandler OLEDragOver;
        event _DvsFlexArrayEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback;
        event _DvsFlexArrayEvents_OLESetDataEventHandler OLESetData;
        event _DvsFlexArrayEvents_OLEStartDragEventHandler OLEStartDrag;
        event _DvsFlexArrayEvents_RowColChangeEventHandler RowColChange;
        event _DvsFlexArrayEvents_ScrollEventHandler Scroll;
        event _DvsFlexArrayEvents_SelChangeEventHandler SelChange;
        event _DvsFlexArrayEvents_UserResizedEventHandler UserResized;
        event _DvsFlexArrayEvents_ValidateEventHandler Validate;
    }

    /// <summary>
    /// The string control's event interface; no delegate exists for any of its events, so it has no
    /// members.
    /// </summary>
    public interface _DvsFlexStringEvents_Event {
    }

    /// <summary>
    /// Joins a handler to the control's connection point for _DvsFlexArrayEvents: the DispId is read
    /// from the interface method named like the event, so it is never written twice.
    /// </summary>
    internal sealed class _DvsFlexArrayEvents_EventProvider : _DvsFlexArrayEvents_Event {

        /// <summary>
        /// Holds the control object the runtime passed to the constructor; every add and remove on
        /// every event passes it to ComEventsHelper, so all of one provider's subscriptions go to
        /// the same control.
        /// </summary>
        private readonly object control;

        /// <summary>
        /// Only stores the object; no connection to the control is made until the first handler is
        /// added.
        /// </summary>
        public _DvsFlexArrayEvents_EventProvider(object control) {
            this.control = control;
        }

        /// <summary>
        /// Finds the method of that name on _DvsFlexArrayEvents and returns the value of its DispId
        /// attribute. The reflection runs again on each add and remove, and nothing is cached. If
        /// no method has the name, or the method has no DispId attribute, a null is dereferenced
        /// and a NullReferenceException is thrown. If two overloads share the name, GetMethod
        /// throws AmbiguousMatchException.
        /// </summary>
        private static int DispIdOf(string eventName) {
            return typeof(_DvsFlexArrayEvents).GetMethod(eventName).GetCustomAttribute<DispIdAttribute>().Value;
        }

        /// <summary>
        /// When an add accessor calls this without a second argument, CallerMemberName supplies
        /// that event's name. For example, adding a handler to Click looks up DispIdOf("Click"),
        /// and ComEventsHelper.Combine then joins the handler to the control under the GUID of
        /// _DvsFlexArrayEvents and that DispId. Passing a name explicitly would override this and
        /// target another event's DispId.
        /// </summary>
        private void Add(Delegate handler, [CallerMemberName] string eventName = null) {
            ComEventsHelper.Combine(control, typeof(_DvsFlexArrayEvents).GUID, DispIdOf(eventName), handler);
        }

        /// <summary>
        /// Mirrors Add, so a handler must be removed through the same event it was added through:
        /// the event name selects the DispId again, and ComEventsHelper.Remove takes the handler
        /// off the list kept for that GUID and DispId.
        /// </summary>
        private void Remove(Delegate handler, [CallerMemberName] string eventName = null) {
            ComEventsHelper.Remove(control, typeof(_DvsFlexArrayEvents).GUID, DispIdOf(eventName), handler);
        }

        /// <summary>
        /// Every accessor below has the same shape: it forwards only value and lets the compiler
        /// supply the event's name. A new event needs its own line here, a method of the same name
        /// with a DispId on _DvsFlexArrayEvents, and a delegate whose parameter types match that
        /// method; the tests check the parameter types.
        /// </summary>
        public event _DvsFlexArrayEvents_AfterDataRefreshEventHandler AfterDataRefresh { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_AfterEditEventHandler AfterEdit { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_BeforeDataRefreshEventHandler BeforeDataRefresh { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_BeforeEditEventHandler BeforeEdit { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_BeforePageBreakEventHandler BeforePageBreak { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_ClickEventHandler Click { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_CollapsedEventHandler Collapsed { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_CompareEventHandler Compare { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_DblClickEventHandler DblClick { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_DrawCellEventHandler DrawCell { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_EnterCellEventHandler EnterCell { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_ErrorEventHandler Error { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_GetHeaderRowEventHandler GetHeaderRow { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_KeyDownEditEventHandler KeyDownEdit { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_KeyDownEventHandler KeyDown { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_KeyPressEditEventHandler KeyPressEdit { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_KeyPressEventHandler KeyPress { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_KeyUpEditEventHandler KeyUpEdit { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_KeyUpEventHandler KeyUp { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_LeaveCellEventHandler LeaveCell { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_MouseDownEventHandler MouseDown { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_MouseMoveEventHandler MouseMove { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_MouseUpEventHandler MouseUp { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_OLECompleteDragEventHandler OLECompleteDrag { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_OLEDragDropEventHandler OLEDragDrop { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_OLEDragOverEventHandler OLEDragOver { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_OLESetDataEventHandler OLESetData { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_OLEStartDragEventHandler OLEStartDrag { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_RowColChangeEventHandler RowColChange { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_ScrollEventHandler Scroll { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_SelChangeEventHandler SelChange { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_UserResizedEventHandler UserResized { add { Add(value); } remove { Remove(value); } }
        public event _DvsFlexArrayEvents_ValidateEventHandler Validate { add { Add(value); } remove { Remove(value); } }
    }
}
