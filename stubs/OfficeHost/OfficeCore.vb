' Stand-in for the host's command bars (Microsoft.Office.Core): the toolbars and buttons that Microsoft
' Project shows, kept in memory.
Namespace Microsoft.Office.Core

    Public Enum MsoControlType
        msoControlButton = 1
    End Enum

    Public Enum MsoButtonStyle
        msoButtonIconAndCaption = 3
    End Enum

    Public Class CommandBars

        Private ReadOnly bars As New List(Of CommandBar)

        ''' <summary>
        ''' Throws ArgumentException when no bar has this name.
        ''' </summary>
        Public ReadOnly Property Item(ByVal name As String) As CommandBar
            Get
                For Each bar As CommandBar In bars
                    If bar.Name = name Then Return bar
                Next
                Throw New ArgumentException("No command bar is named " & name & ".")
            End Get
        End Property

        ''' <summary>
        ''' Position, MenuBar and Temporary are taken as the host takes them; a bar here lives as long
        ''' as this collection, so none of them changes it.
        ''' </summary>
        Public Function Add(ByVal Name As String, ByVal Position As Integer, ByVal MenuBar As Boolean, ByVal Temporary As Boolean) As CommandBar
            Dim bar As New CommandBar(Me, Name)
            bars.Add(bar)
            Return bar
        End Function

        Friend Sub Remove(ByVal bar As CommandBar)
            bars.Remove(bar)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of CommandBar)
            Return bars.GetEnumerator()
        End Function

    End Class

    Public Class CommandBar

        Private ReadOnly owner As CommandBars

        Friend Sub New(ByVal owner As CommandBars, ByVal name As String)
            Me.owner = owner
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property Controls As New CommandBarControls

        Public Property Visible As Boolean

        Public Sub Delete()
            owner.Remove(Me)
        End Sub

    End Class

    Public Class CommandBarControls

        Private ReadOnly buttons As New List(Of CommandBarButton)

        Public Function Add(ByVal [Type] As MsoControlType) As CommandBarButton
            Dim button As New CommandBarButton
            buttons.Add(button)
            Return button
        End Function

        Public Function GetEnumerator() As IEnumerator(Of CommandBarButton)
            Return buttons.GetEnumerator()
        End Function

    End Class

    Public Class CommandBarButton

        Private face As Image

        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        Public Property Style As MsoButtonStyle

        Public Property Caption As String

        Public Property Tag As String

        Public Property Visible As Boolean

        ''' <summary>
        ''' The image on the clipboard becomes the button's face.
        ''' </summary>
        Public Sub PasteFace()
            face = Clipboard.GetImage()
        End Sub

        ''' <summary>
        ''' What a user's click on the button does.
        ''' </summary>
        Public Sub Execute()
            Dim cancelDefault As Boolean = False
            RaiseEvent Click(Me, cancelDefault)
        End Sub

    End Class

End Namespace
