Imports System.Collections.Generic
Imports System.Linq
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Xunit

' The jobs of the form, run as the program joins them: the form over the instrument control, which
' talks to the simulated 34980A at GPIB0::9.
Public Class Agt3494AExampleTests

    <Fact>
    Public Sub StartListsTheFourInstructionLines()
        Using form As New Agt3494AExample()
            form.Show()
            Assert.Equal({"Enter/select instrument address, if needed,",
                          "click on ""Select I/O"" to select the adress,",
                          "and click on ""Get Readings"" to trigger instrument.",
                          "Measurements will take some time."}, form.List1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub GetReadingsWithNoAddressChosenListsTheScan()
        Using form As New Agt3494AExample()
            form.Show()
            ' Attached before the click, because Get Readings clears and refills the list. The ID
            ' and measurement-time lines are then checked in what was shown along the way, not in
            ' the final list.
            Dim shown As List(Of String) = Watch(form.List1)
            form.GetReadings.PerformClick()
            AssertReadingsListed(form, shown)
        End Using
    End Sub

    <Fact>
    Public Sub SelectIOKeepsTheChosenAddressForGetReadings()
        Using form As New Agt3494AExample()
            form.Show()
            ' Answers the address dialog once it is open.
            Dim answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick,
                Sub()
                    ' PerformClick on SelectIO blocks while the modal dialog runs, so this tick
                    ' fires inside the dialog's message loop. Any open form other than the test
                    ' form is taken as the dialog.
                    Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form)
                    If dialog IsNot Nothing Then
                        answer.Stop()
                        ' The simulated bus finds addresses case-insensitively, so this lower-case
                        ' address still reaches the instrument at GPIB0::9.
                        dialog.Controls.OfType(Of TextBox)().Single().Text = "gpib0::9"
                        dialog.AcceptButton.PerformClick()
                    End If
                End Sub
            answer.Start()
            form.SelectIO.PerformClick()
            Dim shown As List(Of String) = Watch(form.List1)
            form.GetReadings.PerformClick()
            Assert.Equal("gpib0::9", form.DataLogger.Address)
            AssertReadingsListed(form, shown)
        End Using
    End Sub

    ' Every line the list holds each time it is redrawn, since Get Readings clears it on the way.
    Private Shared Function Watch(ByVal List1 As ListBox) As List(Of String)
        Dim shown As New List(Of String)
        AddHandler List1.Invalidated, Sub() shown.AddRange(List1.Items.Cast(Of String)())
        Return shown
    End Function

    Private Shared Sub AssertReadingsListed(ByVal form As Agt3494AExample, ByVal shown As List(Of String))
        Assert.Contains("Instrument ID is:", shown)
        Assert.Contains(shown, Function(line) line.Contains("34980A"))
        Assert.Contains("Measurement time is about: 16 seconds.", shown)
        Dim lines As List(Of String) = form.List1.Items.Cast(Of String)().ToList()
        Assert.Matches("^Start Date \(yyyy,mm,dd\): \d{4},\d\d,\d\d$", lines(4))
        Assert.Matches("^Start Time \(hh,mm,ss\): \d\d,\d\d,\d\d$", lines(5))
        ' Readings start at the eighth line of the final list.
        Dim readings As List(Of String) = lines.Skip(7).ToList()
        Assert.Equal(80, readings.Count)
        For i As Integer = 0 To 79
            ' Two sweeps of channels 1001 to 1040. For example, i = 45 gives 1001 + 5 = 1006, read
            ' in C, and i = 25 gives 1026, read in VDC.
            Dim channel As Integer = 1001 + i Mod 40
            Dim unit As String = If(channel <= 1020, "C", "VDC")
            ' Tab-separated fields: a space and the 1-based row number, the channel, the signed
            ' scientific value with its unit, and the relative time with nine integer digits.
            Assert.Matches("^ " & (i + 1) & vbTab & channel & vbTab & "[+-]\d\.\d{8}E[+-]\d\d " & unit & vbTab & "\+\d{9}\.\d{3}$", readings(i))
        Next
        ' Get Readings must be enabled again once the readings are listed.
        Assert.True(form.GetReadings.Enabled)
    End Sub

End Class
