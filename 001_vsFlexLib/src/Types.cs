namespace vsFlexLib {
    using System.Runtime.InteropServices;

    /// <summary>
    /// The data object that the OLE drag events hand over. No member of it is called, and these files
    /// don't hold its type-library IID, so it carries IDispatch's own IID: any data object the control
    /// hands over is then accepted.
    /// </summary>
    [ComImport()]
    [Guid("00020400-0000-0000-C000-000000000046")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface DataObject {
    }

    /// <summary>
    /// The control's setting types, 32-bit values in its signatures. No member of any is named here,
    /// so each carries only its underlying int values.
    /// </summary>
    public enum AlignmentSettings {
    }

    public enum ArchiveInfoSettings {
    }

    public enum ArchiveSettings {
    }

    public enum CollapsedSettings {
    }

    public enum DataTypeSettings {
    }

    public enum SaveLoadSettings {
    }

    public enum SortSettings {
    }

    public enum SubtotalSettings {
    }
}
