Imports Microsoft.Office.Core
Imports Microsoft.VisualStudio.Tools.Office
Imports MSProject = Microsoft.Office.Interop.MSProject

''' <summary>
''' Does Microsoft Project's part: loads the add-in through its entry points, clicks its button once for
''' each line read from standard input, and shuts it down at the end of input.
''' </summary>
Module Program

    <STAThread()> _
    Sub Main()
        ' The add-in finds its icon from its own path turned into a Windows path without the leading
        ' "/"; with MONO_IOMAP=all that path resolves from the working directory, so it must be the root.
        Environment.CurrentDirectory = "/"

        Dim application As New MSProject.Application()
        Dim addIn As IOfficeEntryPoint = New CriticalPathEvmAddIn2007.ThisAddIn()
        addIn.Initialize(application)
        addIn.InitializeDataBindings()
        addIn.FinishInitialization()
        PrintCommandBars(application)

        Do While Console.ReadLine() IsNot Nothing
            For Each bar As CommandBar In application.CommandBars
                For Each button As CommandBarButton In bar.Controls
                    If button.Caption = "Critical Path EVM" Then
                        button.Execute()
                        Console.WriteLine("Clicked ""Critical Path EVM"".")
                    End If
                Next
            Next
        Loop

        addIn.OnShutdown()
        PrintCommandBars(application)
    End Sub

    Private Sub PrintCommandBars(ByVal application As MSProject.Application)
        Console.WriteLine("Command bars:")
        For Each bar As CommandBar In application.CommandBars
            Console.WriteLine("  " & bar.Name & If(bar.Visible, " (visible)", " (hidden)"))
            For Each button As CommandBarButton In bar.Controls
                Console.WriteLine("    button """ & button.Caption & """, style " & button.Style.ToString() & If(button.Visible, ", visible", ", hidden"))
            Next
        Next
    End Sub

End Module
