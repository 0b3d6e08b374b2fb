using System;
using vsFlexLib;

/// <summary>
/// Creates the grid control, adds two rows, reads a cell back and listens for clicks. The control is
/// a COM ActiveX control: this runs on Windows with it registered.
/// </summary>
internal static class Program {

    private static void Main() {
        vsFlexArray grid = new vsFlexArray();
        grid.Click += () => Console.WriteLine("The grid was clicked.");
        grid.AddItem("first", 0);
        grid.AddItem("second", 1);
        Console.WriteLine("Row 1, column 0: " + grid.get_TextMatrix(1, 0));
    }
}
