' Keeps one shared, set-once reference to the add-in object for other code to read; the private
' constructor stops instances being made.
Option Strict On
Option Explicit On


Friend NotInheritable Class Globals

    Private Sub New()
        MyBase.New()
    End Sub

    Private Shared _ThisAddIn As CriticalPathEvmAddIn2007.ThisAddIn

    Friend Shared Property ThisAddIn() As CriticalPathEvmAddIn2007.ThisAddIn
        Get
            Return _ThisAddIn
        End Get
        Set(ByVal value As CriticalPathEvmAddIn2007.ThisAddIn)
            ' Any later assignment, even of the same object, throws.
            If _ThisAddIn Is Nothing Then
                _ThisAddIn = value
            Else
                Throw New System.NotSupportedException
            End If
        End Set
    End Property

End Class
