' Stand-in for the Agt3494A ActiveX control and its AxHost wrapper, AxAgt3494ALib.AxAgt3494A.
' There is no COM or ActiveX under Mono and its AxHost cannot be shown, so this is a plain Control
' with only the members the form calls. It talks to the simulated GPIB bus (GpibBus.vb).
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace AxAgt3494ALib

    Public Class AxAgt3494A
        Inherits Control
        Implements ISupportInitialize

        ' Set by the designer from the form's resources.
        Public Property OcxState As AxHost.State

        ' The instrument address, for example GPIB0::9.
        Public Property Address As String = ""

        ' I/O timeout in milliseconds.
        Public Property Timeout As Integer = 2000

        ' The open I/O session; Connect opens it.
        Public Property IO As GpibSession

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub Connect(ByVal Address As String)
            Me.Address = Address
            IO = New GpibSession(Me, GpibBus.Find(Address))
        End Sub

        Public Sub Output(ByVal OutputString As String)
            IO.Output(OutputString)
        End Sub

        Public Sub Disconnect()
            IO.Close()
        End Sub

        ' The connect dialog: asks for the instrument address; Cancel keeps the old one.
        Public Sub ShowConnectDialog()
            Dim chosen As String = InputBox("Instrument address (for example GPIB0::9):", "Select I/O", Address)
            If chosen <> "" Then
                Address = chosen
            End If
        End Sub

    End Class

End Namespace
