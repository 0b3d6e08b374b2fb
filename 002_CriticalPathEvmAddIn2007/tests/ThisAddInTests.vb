Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports Microsoft.VisualStudio.Tools.Office
Imports Xunit
Imports MSProject = Microsoft.Office.Interop.MSProject

''' <summary>
''' The add-in loaded once, as the host loads it, onto an Application that still holds an "EVM" bar
''' from an earlier session. Globals.ThisAddIn is write-once, so all tests share it.
''' </summary>
Public Class LoadedAddIn

    Public ReadOnly Application As New MSProject.Application()
    Public ReadOnly AddIn As New CriticalPathEvmAddIn2007.ThisAddIn()

    Public Sub New()
        ' The add-in finds its icon from its own path turned into a Windows path without the leading
        ' "/"; with MONO_IOMAP=all that path resolves from the working directory, so it must be the root.
        Environment.CurrentDirectory = "/"
        Application.CommandBars.Add("EVM", 1, False, False)
        Dim entry As IOfficeEntryPoint = AddIn
        entry.Initialize(Application)
        entry.InitializeDataBindings()
        entry.FinishInitialization()
    End Sub

    ''' <summary>
    ''' The trial flag, once the background check has set it or ten seconds have passed.
    ''' </summary>
    Public Function TrialFlag() As Boolean
        Dim flag As CheckBox = DirectCast(GetType(CriticalPathEvmAddIn2007.ThisAddIn).GetField("is30DayComplete", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(AddIn), CheckBox)
        Dim deadline As Date = Date.Now.AddSeconds(10)
        Do Until flag.Checked OrElse Date.Now > deadline
            Thread.Sleep(50)
        Loop
        Return flag.Checked
    End Function

    Public Function EvmBars() As List(Of CommandBar)
        Dim bars As New List(Of CommandBar)
        For Each bar As CommandBar In Application.CommandBars
            If bar.Name = "EVM" Then bars.Add(bar)
        Next
        Return bars
    End Function

End Class

Public Class ThisAddInTests
    Implements IClassFixture(Of LoadedAddIn)

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    Private ReadOnly loaded As LoadedAddIn

    Public Sub New(ByVal loaded As LoadedAddIn)
        Me.loaded = loaded
    End Sub

    Private Shared Function ButtonsOf(ByVal bar As CommandBar) As List(Of CommandBarButton)
        Dim buttons As New List(Of CommandBarButton)
        For Each button As CommandBarButton In bar.Controls
            buttons.Add(button)
        Next
        Return buttons
    End Function

    ''' <summary>
    ''' What the licence library writes on stderr while the action runs.
    ''' </summary>
    Private Shared Function StandardErrorOf(ByVal action As Action) As String
        Dim path As String = IO.Path.GetTempFileName()
        Using file As New FileStream(path, FileMode.Create)
            Dim saved As Integer = dup(2)
            dup2(file.SafeFileHandle.DangerousGetHandle().ToInt32(), 2)
            Try
                action()
            Finally
                dup2(saved, 2)
            End Try
        End Using
        Return IO.File.ReadAllText(path)
    End Function

    ''' <summary>
    ''' Runs the action while a timer clicks the named button on any open Style Selection dialog;
    ''' returns the DialogResult the click left, or None when no dialog opened. Each dialog clicked is
    ''' added to shown when it is given.
    ''' </summary>
    Private Shared Function CloseStyleSelection(ByVal action As Action, ByVal buttonText As String, Optional ByVal shown As List(Of Form) = Nothing) As DialogResult
        Dim result As DialogResult = DialogResult.None
        Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, _
                Sub()
                    For Each dialog As Form In System.Windows.Forms.Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Text = "Style Selection").ToList()
                        dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = buttonText).PerformClick()
                        result = dialog.DialogResult
                        If shown IsNot Nothing Then shown.Add(dialog)
                        If result = DialogResult.None Then dialog.Close()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return result
    End Function

    <Fact>
    Public Sub StartupLeavesOneVisibleEvmBarHoldingTheButton()
        Dim bar As CommandBar = Assert.Single(loaded.EvmBars())
        Assert.True(bar.Visible)
        Dim evmButton As CommandBarButton = Assert.Single(ButtonsOf(bar))
        Assert.Equal("Critical Path EVM", evmButton.Caption)
        Assert.Equal("Critical Path EVM", evmButton.Tag)
        Assert.Equal(MsoButtonStyle.msoButtonIconAndCaption, evmButton.Style)
        Assert.True(evmButton.Visible)
    End Sub

    <Fact>
    Public Sub TheBackgroundCheckSetsTheTrialFlag()
        Assert.True(loaded.TrialFlag())
    End Sub

    <Fact>
    Public Sub AClickWithTheFlagSetRunsTheCheckAgainAndOpensNoDialog()
        Assert.True(loaded.TrialFlag())
        Dim button As CommandBarButton = Assert.Single(ButtonsOf(loaded.Application.CommandBars.Item("EVM")))
        Dim result As DialogResult
        Dim written As String = StandardErrorOf(Sub() result = CloseStyleSelection(AddressOf button.Execute, "Cancel"))
        Assert.Equal(DialogResult.None, result)
        Assert.Single(written.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    <Fact>
    Public Sub BeforeTheCheckHasRunLoadEvmAddInOpensStyleSelectionThatOKAndCancelCloseAndDispose()
        Dim addIn As New CriticalPathEvmAddIn2007.ThisAddIn()
        Dim load As MethodInfo = GetType(CriticalPathEvmAddIn2007.ThisAddIn).GetMethod("LoadEvmAddIn", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim shown As New List(Of Form)
        Assert.Equal(DialogResult.OK, CloseStyleSelection(Sub() load.Invoke(addIn, Nothing), "OK", shown))
        Assert.Equal(DialogResult.Cancel, CloseStyleSelection(Sub() load.Invoke(addIn, Nothing), "Cancel", shown))
        Assert.All(shown, Sub(dialog) Assert.True(dialog.IsDisposed))
    End Sub

    <Fact>
    Public Sub GetButtonImageIconReturnsTheIconFromResources()
        Assert.NotNull(loaded.AddIn.GetButtonImageIcon())
    End Sub

    <Fact>
    Public Sub ASecondInitializeThrowsNotSupportedException()
        Dim second As IOfficeEntryPoint = New CriticalPathEvmAddIn2007.ThisAddIn()
        Assert.Throws(Of NotSupportedException)(Sub() second.Initialize(loaded.Application))
    End Sub

    <Fact>
    Public Sub ShutdownDeletesTheEvmBar()
        ' Initialize runs once per process, so this add-in is handed its Application directly.
        Dim application As New MSProject.Application()
        application.CommandBars.Add("EVM", 1, False, False)
        Dim addIn As New CriticalPathEvmAddIn2007.ThisAddIn()
        GetType(CriticalPathEvmAddIn2007.ThisAddIn).GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(addIn, application)
        DirectCast(addIn, IOfficeEntryPoint).OnShutdown()
        Assert.Throws(Of ArgumentException)(Function() application.CommandBars.Item("EVM"))
    End Sub

End Class
