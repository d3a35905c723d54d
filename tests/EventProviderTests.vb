Imports Xunit

' The event providers of the two interop parts (001, 002), through which handlers of the I/O
' library's and the instrument control's events are added and removed.
Public Class EventProviderTests

    <Fact>
    Public Sub RemovingAHandlerThatWasNeverAddedDoesNothing()
        Dim ioEvents As New DorsaVia.IIOEvents_EventProvider(Nothing)
        ioEvents.remove_BusInterrupt(AddressOf Handler)
        ioEvents.remove_Trace(AddressOf Handler)
        ioEvents.remove_Error(AddressOf Handler)
        ioEvents.remove_SRQ(AddressOf Handler)
        Dim controlEvents As New Agt3494ALib.__Agt3494A_EventProvider(Nothing)
        controlEvents.remove_OnDisconnect(AddressOf Handler)
        controlEvents.remove_OnSRQ(AddressOf Handler)
    End Sub

    Private Shared Sub Handler()
    End Sub

End Class
