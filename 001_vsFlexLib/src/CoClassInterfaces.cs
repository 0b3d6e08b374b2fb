namespace vsFlexLib {
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface of the grid control: it carries the GUID of the default interface, and
    /// CoClass lets a caller write new vsFlexArray() to create a vsFlexArrayClass.
    /// </summary>
    [ComImport()]
    [Guid("8AE029D1-08E3-11D1-BAA2-444553540000")]
    [CoClass(typeof(vsFlexArrayClass))]
    public interface vsFlexArray : _DvsFlexArray, _DvsFlexArrayEvents_Event {
    }

    /// <summary>
    /// Coclass interface of the string control, created as a vsFlexStringClass.
    /// </summary>
    [ComImport()]
    [Guid("8AE029D4-08E3-11D1-BAA2-444553540000")]
    [CoClass(typeof(vsFlexStringClass))]
    public interface vsFlexString : _DvsFlexString, _DvsFlexStringEvents_Event {
    }
}
