''' <summary>
''' Keeps a stack of event names so error messages can say where they arose. StartEvent pushes a
''' name and makes it current, ExitEvent pops back to the one below, and ShowError puts the current
''' name in a critical message box titled with the error source.
''' </summary>
Friend Module DebugHelpers
    Private CurrentEvent As String
    Private CurrentEventId As Short
    Private Events(32) As String

    Public Sub StartEvent(ByVal EventName As String)

        CurrentEventId = CurrentEventId + 1

        ' Slots 1 to 32 hold names; a 33rd nested name shifts each one down a slot and takes slot
        ' 32.
        If CurrentEventId > 32 Then
            CurrentEventId = 1

            Do Until CurrentEventId > 32
                Events(CurrentEventId - 1) = Events(CurrentEventId)
                CurrentEventId = CurrentEventId + 1
            Loop

            CurrentEventId = 32

        End If

        Events(CurrentEventId) = EventName
        CurrentEvent = EventName

    End Sub

    Public Sub ExitEvent()

        CurrentEventId = CurrentEventId - 1

        If CurrentEventId < 0 Then
            CurrentEventId = 0
        End If

        CurrentEvent = Events(CurrentEventId)

    End Sub

    Public Sub ShowError(ByVal ErrNumber As Double, ByVal ErrSource As String, ByVal ErrDesc As String)
        MsgBox("An error has occured in " & CurrentEvent & "." & vbCrLf & "Error " & ErrNumber.ToString & ": " & ErrDesc, MsgBoxStyle.Critical, ErrSource)
    End Sub

    Public Sub ShowExceptions(ByRef myException As Exception)


    End Sub

    Public Function SubmitError(ByVal ErrNumber As Double, ByVal ErrSource As String, ByVal ErrDesc As String, Optional ByVal MoreInfo As String = "") As Boolean


    End Function

End Module
