' Stand-in for Microsoft Project 2007's Application object (Microsoft.Office.Interop.MSProject), which
' can't run here: it holds only the command bars that the add-in uses.
Namespace Microsoft.Office.Interop.MSProject

    Public Class Application

        Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars

    End Class

End Namespace
