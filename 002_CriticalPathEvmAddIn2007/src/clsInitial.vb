''' <summary>
''' Runs the licence check for the add-in; it keeps the trial flag it is handed.
''' </summary>
Friend Class clsInitial

    Private Declare Function ValidateLicense Lib "EvmLicense" (ByVal first As Integer, ByVal second As Integer) As Integer

    Private ReadOnly is30DayComplete As CheckBox

    Public Sub New(ByVal is30DayComplete As CheckBox)
        Me.is30DayComplete = is30DayComplete
    End Sub

    ''' <summary>
    ''' Passes both values to the licence library and returns its answer; -1 means the 30-day trial
    ''' is complete.
    ''' </summary>
    Public Function RawDllCall(ByVal first As Integer, ByVal second As Integer) As Integer
        Return ValidateLicense(first, second)
    End Function

End Class
