' Stand-in for the GPIB interface and the I/O library behind the instrument control: a simulated
' bus with one simulated 34980A mainframe (Sim34980A.vb) at GPIB0::9. As on a real bus, nothing
' answers at any other address, so a read there waits the timeout and fails.
Imports System.Collections.Generic
Imports System.Threading

Namespace AxAgt3494ALib

    Public Module GpibBus

        Private ReadOnly Instruments As New Dictionary(Of String, Sim34980A)(StringComparer.OrdinalIgnoreCase) From {
            {"GPIB0::9", New Sim34980A()}
        }

        ' The instrument at this address, or Nothing where none is.
        Public Function Find(ByVal Address As String) As Sim34980A
            Dim instrument As Sim34980A = Nothing
            Instruments.TryGetValue(Address, instrument)
            Return instrument
        End Function

    End Module

    ' An open I/O session with the instrument at one address.
    Public Class GpibSession

        Private ReadOnly Owner As AxAgt3494A
        Private Instrument As Sim34980A

        Public Sub New(ByVal Owner As AxAgt3494A, ByVal Instrument As Sim34980A)
            Me.Owner = Owner
            Me.Instrument = Instrument
        End Sub

        Public Sub Output(ByVal OutputString As String)
            If Instrument IsNot Nothing Then
                Instrument.Write(OutputString)
            End If
        End Sub

        ' Reads the instrument's next reply as text (format "K", the only one the form uses). With
        ' no reply pending it waits the timeout and raises an I/O timeout error.
        Public Sub Enter(ByRef Result As Object, ByVal Format As String)
            Dim reply As String = Nothing
            If Instrument IsNot Nothing Then
                reply = Instrument.Read()
            End If
            If reply Is Nothing Then
                Thread.Sleep(Owner.Timeout)
                Throw New TimeoutException("I/O timeout: no reply from " & Owner.Address & " within " & Owner.Timeout & " ms.")
            End If
            Result = reply
        End Sub

        Public Sub Close()
            Instrument = Nothing
        End Sub

    End Class

End Namespace
