Option Strict Off
Option Explicit On
'************************************************************************************************
'*  VB.Net example program
'*
'*  This program controls the 34980A Multifunction Mainframe with a 34921A or 34925A
'*  Multiplexer module installed in slot 1. It loops twice through 20 Temperature
'*  channels (Ch 1001, 1002...1020), and also 20 DCV channels (Ch 1021, 1022...1040),
'*  thus yielding a total of 80 readings.  This kind of data acquisition measurement
'*  configuration is also called a "Scan list".
'*
'*  This example program demonstrates the use of the 34980A's internal reading buffer.
'*  The program configures the module, triggers it and then waits for data to be taken
'*  and stored in the internal data buffer.  When all readings are taken, the program
'*  reads and displays each of the readings.
'*
'*  The start date and time are read from the mainframe's real-time clock and displayed
'*  when the readings are reported.  Also reported is the relative time stamp for each
'*  reading.  Note that the program sets the time format for the mainframe to be
'*  relative; this means that the first reading taken is given a time stamp of 0 seconds.
'*
'*  This program uses the Agt3494A ActiveX control.
'*
'************************************************************************************************


Public Class Agt3494AExample

    Private addr As String
    Private ReturnedData As String
    ''' <summary>
    ''' Set by Setup and used by Readings, so Setup must run first.
    ''' </summary>
    Private NumRdgs As Long
    Private TotTime As Double

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <STAThread()> Public Shared Sub Main()
        Application.Run(New Agt3494AExample)
    End Sub

    Private Sub Agt3494AExample_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        List1.Items.Add("Enter/select instrument address, if needed,")
        List1.Items.Add("click on ""Select I/O"" to select the adress,")
        List1.Items.Add("and click on ""Get Readings"" to trigger instrument.")
        List1.Items.Add("Measurements will take some time.")
    End Sub

    Private Sub RunProgram()
        Try

            ' If the address is not set, use the default value.
            If addr = "" Then
                ' Used only when no address has been chosen through Select I/O.
                addr = "GPIB0::9"
            End If

            ' Connect to the device.
            DataLogger.Connect(addr)
            DataLogger.Timeout = 2000

            ' Initialize the instrument.
            With DataLogger

                ' Verify instrument ID; if not what's expected, abort.
                .Output("*IDN?")
                .IO.Enter(ReturnedData, "K")
                If (InStr(ReturnedData, "34980A")) = 0 Then
                    MsgBox("Incorrect instrument address selected!")
                    DataLogger.Disconnect()
                    Exit Sub
                End If
                ' The InStr check above guarantees a non-empty reply, so removing its last
                ' character cannot go out of range.
                ReturnedData = ReturnedData.Remove(Len(ReturnedData) - 1, 1)
                List1.Items.Clear()
                List1.Items.Add("Instrument ID is:")
                List1.Items.Add(ReturnedData)

                ' Make sure a 34921A or 34925A Multiplexer module is installed in the mainframe's slot 1.
                ' If not, issue a message and abort the program.
                .Output("SYSTem:CTYPe? 1")
                .IO.Enter(ReturnedData, "K")
                ' Either module is accepted. End stops the whole process here, whereas the
                ' wrong-ID branch above only leaves this Sub.
                If (InStr(ReturnedData, "34921A")) = 0 Then
                    If (InStr(ReturnedData, "34925A")) = 0 Then
                        MsgBox("Incorrect Module Installed in slot 1!")
                        DataLogger.Disconnect()
                        End
                    End If
                End If

                .Output("INSTrument:DMM:INSTalled?")
                .IO.Enter(ReturnedData, "K")
                ' Val gives 0 for a non-numeric reply as well, which is treated as no DMM.
                If Val(ReturnedData) = 0 Then
                    ' Issue error message and terminate program.
                    MsgBox("DMM not installed; unable to make measurements.")
                    DataLogger.Disconnect()
                    End
                End If

                ' If not already ON, turn the internal DMM ON.
                .Output("INSTrument:DMM?")
                .IO.Enter(ReturnedData, "K")
                If Val(ReturnedData) = 0 Then
                    .Output("INSTrument:DMM ON")
                End If
            End With

            ' Stops the program here if the ID or DMM queries left an error queued.
            Check_Error("RunProgram")

            ' Disable the Get Readings button; it will be enabled when we're done.
            GetReadings.Enabled = False

            ' Stop any previous ongoing sweep
            DataLogger.Output("ABORt")
            Check_Error("RunProg")

            Setup()
            List1.Items.Add("")
            List1.Items.Add("Scanning and making measurements; please wait.")
            List1.Items.Add("The instrument will scan through the channels once,")
            List1.Items.Add("then wait a pre-determined time, and scan again.")
            ' TotTime is valid only after Setup has run.
            List1.Items.Add("Measurement time is about: " & LTrim(Str(TotTime)) & " seconds.")
            ' Forces the text to paint, because the wait in Readings blocks the UI thread.
            List1.Refresh()
            Readings()
            GetReadings.Enabled = True
            EndProg.Focus()

            DataLogger.Disconnect()

        Catch ex As Exception

            ' Display the error message and terminate the program.
            MsgBox(ex.ToString)
            DataLogger.Disconnect()
            End

        End Try

    End Sub

    Private Sub Setup()
        Dim TmrRd As Double 'The delay of the timer between scans in seconds
        Dim TrigCnt As Long    'Scan count
        Dim NumChans As Integer    'Number of channels in the scan list
        Dim TDly As Double    'Channel delay in seconds

        Try
            'This is the main subroutine that sets up the data acquisition (scanning).

            With DataLogger

                ' Restore the Mainframe to a Known State (Factory Reset).
                .Output("*RST")

                ' Use channels 1001 to 1020 for Temperature (TEMP) measurements.
                ' Use channels 1021 to 1040 for DC voltage measurements.
                .Output("CONFigure:TEMPerature TCouple, J, (@1001:1020)")
                .Output("UNIT:TEMPerature C, (@1001:1020)")
                .Output("SENSe:TEMPerature:TRANSducer:TCouple:RJUNction:TYPE INTernal, (@1001:1020)")
                .Output("CONFigure:VOLTage:DC 10, (@1021:1040)")
                .Output("SENSe:VOLTage:NPLC 1,(@1021:1040)") 'fast measurement time for speed


                ' Set scan list to include channel 1001 through 1040.
                .Output("ROUTe:SCAN (@1001:1040)")

                ' Set the settling time for all channels in scan list.
                .Output("ROUTe:CHANnel:DELay .1, (@1001:1040)")

                ' Set the trigger count to 2 and the Timer source to 10 Seconds.
                .Output("TRIGger:COUNt 2")
                ' With a count of 2, the timer starts the second scan 10 s after the first.
                .Output("TRIGger:SOURce TIMer")
                .Output("TRIGger:TIMer 10")

                ' Set Reading Format to include Time Stamps.
                .Output("FORMat:READing:TIME:TYPE RELative")
                .Output("FORMat:READing:TIME ON")
                .Output("FORMat:READing:CHANnel ON")
                .Output("FORMat:READing:UNIT ON")

                ' Waits until all preceding setup commands are done before the settings are read
                ' back; the reply itself is not used.
                .Output("*OPC?")
                .IO.Enter(ReturnedData, "K")

                ' Determine Number of channels in Scan list
                .Output("ROUTe:SCAN:SIZE?")
                .IO.Enter(ReturnedData, "K")
                ' Values are read back from the instrument rather than hard-coded, so NumRdgs and
                ' TotTime follow whatever the commands above set.
                NumChans = Val(ReturnedData)

                ' Determine Number of Readings (Trigger Count)
                .Output("TRIGger:COUNt?")
                .IO.Enter(ReturnedData, "K")
                TrigCnt = Val(ReturnedData)

                ' Determine channel delay time used.
                .Output("ROUTe:CHANnel:DELay? (@1001)")
                .IO.Enter(ReturnedData, "K")
                TDly = Val(ReturnedData)

                ' Determine the Timer time.
                .Output("TRIGger:TIMer?")
                .IO.Enter(ReturnedData, "K")
                TmrRd = Val(ReturnedData)

                ' Expected buffer total, for example 40 channels times 2 triggers = 80. Readings
                ' waits for exactly this count and then removes this many readings.
                NumRdgs = NumChans * TrigCnt
                ' Estimated run time, used only for display. Every trigger but the first adds one
                ' timer period, and the last scan adds the channel delays plus 2 s. For example,
                ' timer 10, count 2, 40 channels and delay 0.1 give (20 - 10) + (4 + 2) = 16
                ' seconds.
                TotTime = ((TmrRd * TrigCnt) - TmrRd) + ((NumChans * TDly) + 2)
            End With

            Check_Error("Setup")

        Catch ex As Exception

            ' Display the error message and terminate the program.
            MsgBox(ex.ToString)
            DataLogger.Disconnect()
            End

        End Try

    End Sub

    Public Sub Readings()
        Dim TotPts As Long
        Dim RtnDat As String
        Dim Indx As Long
        Dim CHRd As String
        Dim Rd As String
        Dim Tm As String
        Dim Dt As String
        Dim St As String

        Try

            ' Start the Sweep, the provide the Date, Time, number of
            ' data points in Data Buffer and finally read data.
            With DataLogger
                .Output("INITiate")

                ' Request Date and Time from mainframe.
                .Output("SYSTem:DATE?")
                .IO.Enter(Dt, "K")
                ' An empty reply would make Remove throw, which the Catch below reports before it
                ' ends the program.
                Dt = Dt.Remove(Len(Dt) - 1, 1)
                .Output("SYSTem:TIME?")
                .IO.Enter(St, "K")
                St = St.Remove(Len(St) - 1, 1)
            End With

            ' Wait until we get all our points
            Do
                ' Read the number of points in Data Buffer.
                With DataLogger
                    ' Polls with no pause or time limit and exits only when the count equals
                    ' NumRdgs exactly, so NumRdgs must match the scan and trigger setup.
                    .Output("DATA:POINTS?")
                    .IO.Enter(RtnDat, "K")
                    TotPts = Val(RtnDat)
                End With
            Loop While (TotPts <> NumRdgs)

            ' Report Scan Information
            List1.Items.Clear()
            List1.Items.Add("Enter/select instrument address, if needed;")
            List1.Items.Add("Click on ""Get Readings"" to trigger instrument.")
            List1.Items.Add("Measurements will take some time.")
            List1.Items.Add("")
            List1.Items.Add("Start Date (yyyy,mm,dd): " & Dt)
            List1.Items.Add("Start Time (hh,mm,ss): " & St)
            List1.Items.Add("Rdng#" & vbTab & "Channel" & vbTab & "Value" _
                            & vbTab & vbTab & vbTab & "Time")

            List1.Refresh()

            ' Read Data from Data Buffer.
            For Indx = 1 To NumRdgs
                With DataLogger
                    ' Each query takes one reading out of the buffer, so NumRdgs queries empty it.
                    .Output("DATA:REMove? 1")
                    .IO.Enter(RtnDat, "K")
                End With

                ' Strip It Up To Its Componets
                RtnDat = RtnDat.Remove(Len(RtnDat) - 1, 1)
                ' Splits the reply at its commas: the first field, the reading, goes to Rd, the
                ' second, its time stamp, to Tm, and the remainder, commas included, to CHRd, the
                ' channel. A reply without a comma makes Mid receive a negative length and throw,
                ' which the Catch handles.
                Rd = Mid(RtnDat, 1, InStr(RtnDat, ",") - 1)
                RtnDat = Mid(RtnDat, InStr(RtnDat, ",") + 1, Len(RtnDat))
                Tm = Mid(RtnDat, 1, InStr(RtnDat, ",") - 1)
                CHRd = Mid(RtnDat, InStr(RtnDat, ",") + 1, Len(RtnDat))
                ' Print Reading Sample to Screen
                List1.Items.Add(Str(Indx) & vbTab & CHRd & vbTab & Rd & vbTab & Tm)
            Next Indx

            Check_Error("Readings")

        Catch ex As Exception

            ' Display the error message and terminate the program.
            MsgBox(ex.ToString)
            DataLogger.Disconnect()
            End

        End Try

    End Sub

    ' Routine basically ereads, displays and clears each error message in the mainframe this is
    ' important so the mainframe doesn't run into errors. To use this in other programs, just
    ' change the INSTR DataLogger in the program below to the one you will be using. Don't forget
    ' To change it back however, or it cause trouble in the everywhere this is used. Sometimes it
    ' is fun to send the mainframe something slightly wrong, like a wrong channel and check that
    ' the error checking code works this way. Be sure to change it back.
    Private Sub Check_Error(ByVal msg As String)
        ' This is the code to check for the errors.
        Dim err_num As Integer
        Dim err_msg As String
        Dim ErrFlg As Integer
        Dim report As String

        Try
            With DataLogger
                .Output("SYSTem:ERRor?")
                .IO.Enter(err_msg, "K")
                ' Val reads only the leading error number and stops at the first character that is
                ' not numeric.
                err_num = Val(err_msg)
            End With

            ' If err_num <> 0, an error occurred. Report it.
            ErrFlg = 0
            ' Reads until the instrument reports error 0, so every queued error is shown.
            While err_num <> 0
                ErrFlg = 1
                report = "Error in: " & msg & vbLf
                report = report & "Error Number: " & Str(err_num) & vbLf
                report = report & "Error Message: " & err_msg
                MsgBox(report)

                ' Check for any more errors.

                With DataLogger
                    .Output("SYSTem:ERRor?")
                    .IO.Enter(err_msg, "K")
                    err_num = Val(err_msg)
                End With

            End While

            ' Any reported error ends the program, so each Check_Error call is a stop point.
            If ErrFlg <> 0 Then
                ' Stop the program if any errors were found.
                DataLogger.Output("*CLS")
                DataLogger.IO.Close()
                End
            End If


        Catch ex As Exception

            ' Display the error message and terminate the program.
            MsgBox(ex.ToString)
            DataLogger.Disconnect()
            End

        End Try

    End Sub

    Private Sub SelectIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectIO.Click
        DataLogger.ShowConnectDialog()
        ' Kept for the next run; RunProgram connects with it.
        addr = DataLogger.Address
    End Sub

    Private Sub GetReadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetReadings.Click
        List1.Items.Clear()
        ' Runs on the UI thread; the form does not respond until the readings are listed.
        RunProgram()
    End Sub

    Private Sub EndProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndProg.Click
        End
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
