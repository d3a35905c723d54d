' Stand-in for the 34980A mainframe, a device: a simulated instrument with a 34921A module in slot 1
' and its internal DMM installed. It parses the SCPI commands it is sent, keeps the state they set,
' runs the configured scan in real time and answers each query from that state. A query's reply
' ends in a line feed; errors go on the error queue that SYSTem:ERRor? reads.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Linq
Imports System.Text.RegularExpressions

Namespace AxAgt3494ALib

    Public Class Sim34980A

        Private Structure Reading
            Public Channel As Integer
            Public Time As Double ' seconds after the scan's first reading
        End Structure

        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private ReadOnly Modules As New Dictionary(Of Integer, String) From {{1, "34921A"}}
        Private ReadOnly Replies As New Queue(Of String)
        Private ReadOnly Errors As New Queue(Of String)
        Private ReadOnly Noise As New Random()
        Private DmmOn As Boolean = True

        ' The state that *RST restores.
        Private TempUnits As Dictionary(Of Integer, String) ' temperature channels and their unit; the others measure DC volts
        Private Delays As Dictionary(Of Integer, Double)
        Private ScanList As List(Of Integer)
        Private TrigCount As Integer
        Private TrigSource As String
        Private TrigTimer As Double
        Private TimeAbsolute, ShowTime, ShowChannel, ShowUnit As Boolean

        ' The scan INITiate started: every reading it takes, in order, and how many were removed.
        Private Started As DateTime
        Private Scan As List(Of Reading)
        Private Removed As Integer

        Public Sub New()
            Reset()
        End Sub

        ' The next reply, or Nothing where no query left one.
        Public Function Read() As String
            Return If(Replies.Count = 0, Nothing, Replies.Dequeue())
        End Function

        Public Sub Write(ByVal Command As String)
            ' Each call takes one command. SCPI also lets one message carry several commands
            ' separated by semicolons, but here they become a single header that Execute reports
            ' as undefined.
            Dim m As Match = Regex.Match(Command.Trim(), "^(\S+)\s*(.*)$")
            Try
                Execute(m.Groups(1).Value, Regex.Split(m.Groups(2).Value, ",(?![^(]*\))").Select(Function(p) p.Trim()).ToArray())
            Catch ex As ArgumentException
                Errors.Enqueue(ex.Message)
            Catch ex As IndexOutOfRangeException
                Errors.Enqueue("-109,""Missing parameter""")
            End Try
        End Sub

        Private Sub Execute(ByVal Header As String, ByVal P As String())
            If Matches(Header, "*IDN?") Then
                Reply("Simulated,34980A,0,1.0")
            ElseIf Matches(Header, "SYSTem:CTYPe?") Then
                Dim model As String = Nothing
                Reply(If(Modules.TryGetValue(CInt(Num(P(0))), model), "Simulated," & model & ",0,1.0", "Simulated,0,0,0"))
            ElseIf Matches(Header, "INSTrument:DMM:INSTalled?") Then
                Reply("1")
            ElseIf Matches(Header, "INSTrument:DMM?") Then
                Reply(If(DmmOn, "1", "0"))
            ElseIf Matches(Header, "INSTrument:DMM") Then
                DmmOn = OnOff(P(0))
            ElseIf Matches(Header, "ABORt") Then
                Scan.RemoveAll(Function(r) r.Time > Elapsed())
            ElseIf Matches(Header, "*RST") Then
                Reset()
            ElseIf Matches(Header, "*CLS") Then
                ' *CLS here empties only the error queue, because this stub keeps no status
                ' registers, which IEEE 488.2 *CLS also clears.
                Errors.Clear()
            ElseIf Matches(Header, "*OPC?") Then
                Reply("1")
            ElseIf Matches(Header, "CONFigure:TEMPerature") Then
                For Each ch As Integer In Channels(P.Last())
                    TempUnits(ch) = "C"
                Next
            ElseIf Matches(Header, "UNIT:TEMPerature") Then
                Dim unit As String = Keyword(P(0), "C", "F", "K")
                For Each ch As Integer In Channels(P(1))
                    TempUnits(ch) = unit
                Next
            ElseIf Matches(Header, "SENSe:TEMPerature:TRANSducer:TCouple:RJUNction:TYPE") Then
                Keyword(P(0), "INTernal", "EXTernal", "FIXed")
                Channels(P(1))
            ElseIf Matches(Header, "CONFigure:VOLTage:DC") Then
                Num(P(0))
                For Each ch As Integer In Channels(P(1))
                    TempUnits.Remove(ch)
                Next
            ElseIf Matches(Header, "SENSe:VOLTage:NPLC") Then
                Num(P(0))
                Channels(P(1))
            ElseIf Matches(Header, "ROUTe:SCAN") Then
                ScanList = Channels(P(0))
            ElseIf Matches(Header, "ROUTe:SCAN:SIZE?") Then
                Reply(ScanList.Count.ToString(Inv))
            ElseIf Matches(Header, "ROUTe:CHANnel:DELay") Then
                Dim seconds As Double = Num(P(0))
                For Each ch As Integer In Channels(P(1))
                    Delays(ch) = seconds
                Next
            ElseIf Matches(Header, "ROUTe:CHANnel:DELay?") Then
                Reply(String.Join(",", Channels(P(0)).Select(Function(ch) Sci(Delay(ch)))))
            ElseIf Matches(Header, "TRIGger:COUNt") Then
                TrigCount = CInt(Num(P(0)))
            ElseIf Matches(Header, "TRIGger:COUNt?") Then
                Reply(TrigCount.ToString(Inv))
            ElseIf Matches(Header, "TRIGger:SOURce") Then
                TrigSource = Keyword(P(0), "TIMer", "IMMediate")
            ElseIf Matches(Header, "TRIGger:TIMer") Then
                TrigTimer = Num(P(0))
            ElseIf Matches(Header, "TRIGger:TIMer?") Then
                Reply(Sci(TrigTimer))
            ElseIf Matches(Header, "FORMat:READing:TIME:TYPE") Then
                TimeAbsolute = Keyword(P(0), "RELative", "ABSolute") = "ABSOLUTE"
            ElseIf Matches(Header, "FORMat:READing:TIME") Then
                ShowTime = OnOff(P(0))
            ElseIf Matches(Header, "FORMat:READing:CHANnel") Then
                ShowChannel = OnOff(P(0))
            ElseIf Matches(Header, "FORMat:READing:UNIT") Then
                ShowUnit = OnOff(P(0))
            ElseIf Matches(Header, "INITiate") Then
                Initiate()
            ElseIf Matches(Header, "SYSTem:DATE?") Then
                Reply(DateTime.Now.ToString("yyyy,MM,dd", Inv))
            ElseIf Matches(Header, "SYSTem:TIME?") Then
                Reply(DateTime.Now.ToString("HH,mm,ss", Inv))
            ElseIf Matches(Header, "DATA:POINts?") Then
                Reply(Points().ToString(Inv))
            ElseIf Matches(Header, "DATA:REMove?") Then
                Dim count As Integer = CInt(Num(P(0)))
                If count > Points() Then
                    Throw New ArgumentException("-222,""Data out of range""")
                End If
                Reply(String.Join(",", Scan.Skip(Removed).Take(count).Select(AddressOf Formatted)))
                Removed += count
            ElseIf Matches(Header, "SYSTem:ERRor?") Then
                Reply(If(Errors.Count = 0, "+0,""No error""", Errors.Dequeue()))
            Else
                Errors.Enqueue("-113,""Undefined header""")
            End If
        End Sub

        Private Sub Reset()
            TempUnits = New Dictionary(Of Integer, String)
            Delays = New Dictionary(Of Integer, Double)
            ScanList = New List(Of Integer)
            TrigCount = 1
            TrigSource = "IMMEDIATE"
            TrigTimer = 1
            TimeAbsolute = False
            ShowTime = False
            ShowChannel = False
            ShowUnit = False
            Scan = New List(Of Reading)
            Removed = 0
        End Sub

        ' Starts the scan: TrigCount sweeps through the scan list, one every timer period (or one
        ' after another on IMMediate), with each channel's delay between its readings.
        Private Sub Initiate()
            Dim sweep As Double = ScanList.Sum(Function(ch) Delay(ch))
            Dim period As Double = If(TrigSource = "TIMER", Math.Max(TrigTimer, sweep), sweep)
            Scan = New List(Of Reading)
            Removed = 0
            Started = DateTime.Now
            For n As Integer = 0 To TrigCount - 1
                Dim t As Double = n * period
                For Each ch As Integer In ScanList
                    Scan.Add(New Reading With {.Channel = ch, .Time = t})
                    t += Delay(ch)
                Next
            Next
        End Sub

        Private Function Elapsed() As Double
            Return (DateTime.Now - Started).TotalSeconds
        End Function

        ' Readings taken and not yet removed.
        Private Function Points() As Integer
            Dim now As Double = Elapsed()
            Return Scan.Where(Function(r) r.Time <= now).Count() - Removed
        End Function

        Private Function Delay(ByVal Channel As Integer) As Double
            Dim seconds As Double = 0
            Delays.TryGetValue(Channel, seconds)
            Return seconds
        End Function

        ' A thermocouple reads the ambient temperature, near 23 C, which drifts over the day; a DC
        ' voltage channel reads a few millivolts. Both carry a little noise.
        Private Function Formatted(ByVal R As Reading) As String
            Dim taken As DateTime = Started.AddSeconds(R.Time)
            Dim unit As String = Nothing
            Dim value As Double
            If TempUnits.TryGetValue(R.Channel, unit) Then
                value = 23 + 0.5 * Math.Sin(taken.TimeOfDay.TotalHours * Math.PI / 12) + 0.05 * (Noise.NextDouble() - 0.5)
                value = If(unit = "F", value * 9 / 5 + 32, If(unit = "K", value + 273.15, value))
            Else
                unit = "VDC"
                value = 0.002 * Math.Sin(R.Time + R.Channel) + 0.00001 * (Noise.NextDouble() - 0.5)
            End If
            Dim fields As New List(Of String) From {Sci(value) & If(ShowUnit, " " & unit, "")}
            If ShowTime Then
                fields.Add(If(TimeAbsolute, taken.ToString("yyyy,MM,dd,HH,mm,ss.fff", Inv), R.Time.ToString("+000000000.000", Inv)))
            End If
            If ShowChannel Then
                fields.Add(R.Channel.ToString(Inv))
            End If
            Return String.Join(",", fields)
        End Function

        Private Sub Reply(ByVal Text As String)
            Replies.Enqueue(Text & vbLf)
        End Sub

        ' A SCPI header matches a pattern when each of its nodes is the node's long form or its
        ' short form (the pattern's capitals), in any case.
        Private Shared Function Matches(ByVal Header As String, ByVal Pattern As String) As Boolean
            ' Every node must be given here. SCPI lets bracketed default nodes such as SENSe be
            ' left out and lets a header begin with a colon, and this stub gives an
            ' undefined-header error for either.
            Dim given As String() = Header.ToUpperInvariant().Split(":"c)
            Dim wanted As String() = Pattern.Split(":"c)
            If given.Length <> wanted.Length Then
                Return False
            End If
            For i As Integer = 0 To given.Length - 1
                Dim shortForm As New String(wanted(i).Where(Function(c) Not Char.IsLower(c)).ToArray())
                If given(i) <> wanted(i).ToUpperInvariant() AndAlso given(i) <> shortForm Then
                    Return False
                End If
            Next
            Return True
        End Function

        ' The long form, in capitals, of the choice the parameter names.
        Private Shared Function Keyword(ByVal Parameter As String, ByVal ParamArray Choices As String()) As String
            For Each choice As String In Choices
                If Matches(Parameter, choice) Then
                    Return choice.ToUpperInvariant()
                End If
            Next
            Throw New ArgumentException("-224,""Illegal parameter value""")
        End Function

        Private Shared Function OnOff(ByVal Parameter As String) As Boolean
            Dim choice As String = Keyword(Parameter, "ON", "OFF", "1", "0")
            Return choice = "ON" OrElse choice = "1"
        End Function

        ''' <summary>
        ''' Only plain numbers are accepted here. SCPI numeric parameters may also be MINimum,
        ''' MAXimum or DEFault or carry a unit suffix, and this stub answers those with a data type
        ''' error.
        ''' </summary>
        Private Shared Function Num(ByVal Parameter As String) As Double
            Dim value As Double
            If Parameter = "" Then
                Throw New ArgumentException("-109,""Missing parameter""")
            ElseIf Not Double.TryParse(Parameter, NumberStyles.Float, Inv, value) Then
                Throw New ArgumentException("-104,""Data type error""")
            End If
            Return value
        End Function

        Private Shared Function Sci(ByVal Value As Double) As String
            Return Value.ToString("+0.00000000E+00;-0.00000000E+00", Inv)
        End Function

        ' The channels of a list such as (@1001:1020,1031); each must be on an installed module.
        Private Function Channels(ByVal List As String) As List(Of Integer)
            Dim m As Match = Regex.Match(List, "^\(@(.+)\)$")
            If Not m.Success Then
                Throw New ArgumentException("-104,""Data type error""")
            End If
            Dim result As New List(Of Integer)
            For Each range As String In m.Groups(1).Value.Split(","c)
                Dim ends As String() = range.Split(":"c)
                For ch As Integer = CInt(Num(ends(0).Trim())) To CInt(Num(ends(ends.Length - 1).Trim()))
                    If Not Modules.ContainsKey(ch \ 1000) OrElse ch Mod 1000 < 1 OrElse ch Mod 1000 > 40 Then
                        Throw New ArgumentException("-224,""Illegal parameter value""")
                    End If
                    result.Add(ch)
                Next
            Next
            Return result
        End Function

    End Class

End Namespace
