Imports Microsoft.Win32
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Office.Core
Imports MSProject = Microsoft.Office.Interop.MSProject

''' <summary>
''' Entry point the host loads; the FullTrust demand makes callers without full trust fail with a
''' security exception.
''' </summary>
<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(0), _
 System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Public NotInheritable Class ThisAddIn
    Inherits Microsoft.Office.Tools.AddIn
    Implements Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint

    Dim EVMCommandBar As Microsoft.Office.Core.CommandBar

    ' create the Application object we can use in the rest of our code
    Friend WithEvents Application As MSProject.Application

    Private WithEvents MyButton As Microsoft.Office.Core.CommandBarButton
    Dim applicationObject As MSProject.Application
    Dim secondButton As Microsoft.Office.Core.CommandBarButton
    ' Set Up (General)
    Dim is30DayComplete As New CheckBox ' has 30 days been completed?
    ''' <summary>
    ''' clsInitial gets this same CheckBox instance; its Checked state is the flag that LoadEvmAddIn
    ''' tests to choose between the dialog and a new check.
    ''' </summary>
    Dim initiate As New clsInitial(is30DayComplete)

    <EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New("AddIn", "ThisAddIn")
    End Sub

    Private Sub ThisAddIn_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        ' The toolbar must exist first, because addButton looks it up by this same name.
        addToolBar("EVM")
        addButton("EVM", "Critical Path EVM")
    End Sub

    Private Sub ThisAddIn_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
        Try
            Try
                ' Item throws ArgumentException when no bar has this name.
                EVMCommandBar = Application.CommandBars.Item("EVM")
            Catch ex As ArgumentException

            End Try

            ' The bar is created with Temporary set to False, so it stays in the host unless it is
            ' deleted here.
            If EVMCommandBar IsNot Nothing Then Application.CommandBars.Item("EVM").Delete()
        Catch ex As AccessViolationException
            ' nothing to do
        Catch ex As Exception
            ' nothing important to do
        End Try
    End Sub

    Private Sub addToolBar(ByVal barName As String)
        Try
            ' On a first run no bar exists yet, so Item throws and EVMCommandBar stays Nothing.
            EVMCommandBar = Application.CommandBars.Item(barName)
        Catch ex As ArgumentException

        End Try
        Try
            ' A bar left from an earlier session is removed so that only one bar with this name
            ' exists.
            If EVMCommandBar IsNot Nothing Then Application.CommandBars.Item(barName).Delete()
            ' Position 1 is msoBarTop; MenuBar and Temporary are both False.
            Application.CommandBars.Add(barName, 1, False, False)
            EVMCommandBar = Application.CommandBars.Item(barName)
        Catch ex As AccessViolationException
            ' nothing to do
        Catch ex As Exception
            ' nothing important to do
        End Try
    End Sub

    ''' <summary>
    ''' Precondition: the bar named cBarName must already exist. The lookup is outside the Try, so a
    ''' missing bar throws to the caller.
    ''' </summary>
    Private Sub addButton(ByVal cBarName As String, ByVal buttonTitle As String)
        ' Adds a Button to the Toolbar
        ' Button single click event functionality is handled with Events
        EVMCommandBar = Me.Application.CommandBars.Item(cBarName)
        Try
            ' The field keeps a reference to the button so that its WithEvents Click handler stays
            ' connected.
            Me.MyButton = CType(EVMCommandBar.Controls.Add(Type:=MsoControlType.msoControlButton), CommandBarButton)
            With (MyButton)
                .Style = MsoButtonStyle.msoButtonIconAndCaption
                .Caption = buttonTitle
                .Tag = buttonTitle
                .Visible = True
            End With


            ' The method used to create this and bind the object into the arguments is not well documented on the internet
            ' http://msdn.microsoft.com/en-us/library/aa219583(office.11).aspx

            Dim buttonIcon As Icon = Me.GetButtonImageIcon()


            ' If the icon could not be loaded, the button shows only its caption.
            If (buttonIcon IsNot Nothing) Then
                ' PasteFace takes the image from the clipboard, so the bitmap must be placed there
                ' first. This replaces what the user had on the clipboard.
                Dim face As Bitmap = buttonIcon.ToBitmap
                Clipboard.SetDataObject(face, True)
                MyButton.PasteFace()
                face.Dispose()
                buttonIcon.Dispose()
            End If


            EVMCommandBar.Visible = True

            ' The check runs on its own thread, so startup does not wait for it.
            Dim LicenseValidator As Thread
            LicenseValidator = New Thread(AddressOf RunLicenseValidator)
            LicenseValidator.Priority = ThreadPriority.Highest
            LicenseValidator.Start()


        Catch ex As AccessViolationException
            ' nothing to do
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing if the icon cannot be loaded, after showing a message box.
    ''' </summary>
    Public Function GetButtonImageIcon() As Icon
        Dim buttonIcon As Icon = Nothing
        Try
            Dim fi As FileInfo
            ' because it can change while running in onload
            Dim execCodeBase As String = [Assembly].GetExecutingAssembly().CodeBase
            execCodeBase = Replace(execCodeBase, "file:///", String.Empty)
            execCodeBase = Replace(execCodeBase, "/", "\")
            fi = New FileInfo(execCodeBase)

            buttonIcon = Icon.ExtractAssociatedIcon(fi.DirectoryName + "\Resources\EVM.ico")
        Catch ex As AccessViolationException
            ' nothing to do
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
        Return buttonIcon
    End Function
    '///////////////////////////////////////////////////////////////////////////////////
    Private Sub MyButton_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean) Handles MyButton.Click
        ' Formal Starting Point for the Add-in
        ' when user clicks on Toolbar Buttons
        ' **************************************************
        '                MAIN MENU STUFF
        LoadEvmAddIn()
    End Sub

    ''' <summary>
    ''' While the flag is unchecked, each click opens the style dialog. Once it is checked, each
    ''' click only runs the check again.
    ''' </summary>
    Private Sub LoadEvmAddIn()

        'Select based on building the users database
        If Me.is30DayComplete.Checked = False Then 'Not a member and database set up not complete
            Try
                Dim dlg As StyleSelection = New StyleSelection

                ' Run Style Settings Screen
                If dlg.ShowDialog() = DialogResult.OK Then

                Else
                    'Dialog was canceled

                End If
                dlg.Dispose()
            Catch ex As AccessViolationException
                ' nothing to do
            Catch ex As Exception

                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End Try
        Else
            ' Here the check runs on the calling thread, not in the background.
            RunLicenseValidator()
        End If

    End Sub

    ''' <summary>
    ''' A result of -1 sets the flag. Any other result leaves it as it was, because nothing here
    ''' sets it back to False.
    ''' </summary>
    Private Sub RunLicenseValidator()
        '**************************************************
        ' No User Interface here because we want it to run in the background
        '**************************************************
        Try

            ' Run software checks
            If initiate.RawDllCall(2, 3) = -1 Then
                Me.is30DayComplete.Checked = True
            End If


        Catch ex As AccessViolationException
            ' nothing to do
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    'Statement below is generated from the VSTO framework to Initialize the Add-In
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        ' Application must be assigned here, before FinishInitialization raises Startup, because
        ' the Startup handler uses it.
        Me.Application = Me.GetHostItem(Of MSProject.Application)(GetType(MSProject.Application), "Application")
        ' The Globals setter throws on a second assignment, so this may run only once.
        Globals.ThisAddIn = Me

        ' Visual styles must be enabled before the dialog is created for them to apply to it.
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()


        InitializeCachedData()
        InitializeControls()
        InitializeComponents()
        InitializeData()

    End Sub
    'Statement below is generated from the VSTO framework to Finish the Add-In Initialization
    Protected Overrides Sub FinishInitialization()
        ' OnStartup raises Startup, which builds the toolbar and button.
        OnStartup()

    End Sub
    'Statement below is generated from the VSTO framework to Initialize the Data Bindings
    Protected Overrides Sub InitializeDataBindings()
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    'Statement below is generated from the VSTO framework to Initialize Cache Data
    Private Sub InitializeCachedData()

        ' Without a data host there is no cached data to fill.
        If Me.DataHost Is Nothing Then Return
        If Me.DataHost.IsCacheInitialized Then DataHost.FillCachedData(Me)


    End Sub
    'Statement below is generated from the VSTO framework to Initialize the Data
    Private Sub InitializeData()

    End Sub
    'Statement below is generated from the VSTO framework to Bind the Data
    Private Sub BindToData()

    End Sub
    'Statement below is generated from the VSTO framework to Start Caching
    <EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StartCaching(ByVal MemberName As String)
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub
    'Statement below is generated from the VSTO framework to Stop Caching
    <EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub
    'Statement below is generated from the VSTO framework to check if cache is existing
    <EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function
    'Statement below is generated from the VSTO framework to Begin Initialization
    Private Sub BeginInitialization()

        Me.BeginInit()

    End Sub
    'Statement below is generated from the VSTO framework to End Initialization
    Private Sub EndInitialization()
        Me.EndInit()
    End Sub

    'Statement below is generated from the VSTO framework to Initialize Controls
    Private Sub InitializeControls()

    End Sub
    'Statement below is generated from the VSTO framework to Initialize Components
    Private Sub InitializeComponents()

    End Sub
    'Statement below is generated from the VSTO framework to indicate Caching is needed
    <EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

End Class
