' The scripts as the game stand-in loads them and presses their keys. A sound counts as played
' when the player has read its file, which moves the file's access time.
Public Class ScriptTests
    Implements IDisposable

    ''' <summary>
    ''' The tests edit the same settings file that every script reopens on each key press, so a
    ''' change made with SetIni takes effect at the very next press.
    ''' </summary>
    Private Shared ReadOnly Ini As String = Path.Combine(Game.InstallFolder, "scripts", "TestScriptVB.ini")
    ''' <summary>
    ''' The file is read once, when the class is first used, and Dispose writes it back after each
    ''' test, so one test's SetIni edits do not carry into the tests after it.
    ''' </summary>
    Private Shared ReadOnly Original As String = File.ReadAllText(Ini)
    Private Shared ReadOnly Old As New Date(2000, 1, 1)

    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllText(Ini, Original)
    End Sub

    ''' <summary>
    ''' Call this before the press it checks, because the reset makes only a later play count; in
    ''' PlutoniumReloadIsSilentElsewhere it comes before all three presses, so any one of them would
    ''' show.
    ''' </summary>
    Private Shared Function Sound(name As String) As String
        Dim file = Path.Combine(Game.InstallFolder, "scripts", "sound", name)
        IO.File.SetLastAccessTimeUtc(file, Old)
        Return file
    End Function

    ''' <summary>
    ''' Polls up to 30 times at 100 ms, about 3 seconds, because the sound plays in the background;
    ''' a False result therefore always takes the full 3 seconds.
    ''' </summary>
    Private Shared Function Played(file As String) As Boolean
        For i = 1 To 30
            If IO.File.GetLastAccessTimeUtc(file) > Old Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    Private Shared Sub SetIni(name As String, value As String)
        ' Replaces the whole line that starts with name and =, in whichever section it is; "BTTF2"
        ' does not touch "BTTF2H=..." because = must follow the name, and a value of "" leaves the
        ' line as "BTTF2H=", which is read back as an empty model name.
        File.WriteAllText(Ini, Text.RegularExpressions.Regex.Replace(File.ReadAllText(Ini), "(?m)^" & name & "=.*$", name & "=" & value))
    End Sub

    Private Shared ReadOnly Property Car As Vehicle
        Get
            Return Host.ThePlayer.Character.CurrentVehicle
        End Get
    End Property

    ' The player leaves the car half a second into the ramp that the key starts; the ramp must
    ' end without an error.
    Private Shared Sub LeaveTheCarDuring(key As Keys)
        ' The press runs on another task because the script's Wait calls block the pressing thread
        ' for the whole ramp; once the car is cleared, the next Speed set throws, and ramp.Wait
        ' rethrows anything the script did not catch.
        Dim ramp = Threading.Tasks.Task.Run(Sub() Host.Press(key))
        Threading.Thread.Sleep(500)
        Host.ThePlayer.Character.CurrentVehicle = Nothing
        ramp.Wait()
    End Sub

    <Fact>
    Public Sub PlutoniumReloadPlaysInBttf1Car()
        Host.Start("supergt")
        Dim wav = Sound("preload.wav")
        ' Keys.PageDown has the same value as Keys.Next, the key the scripts compare.
        Host.Press(Keys.PageDown)
        Assert.True(Played(wav))
    End Sub

    <Fact>
    Public Sub PlutoniumReloadIsSilentElsewhere()
        Dim wav = Sound("preload.wav")
        Host.Start("comet")
        Host.Press(Keys.PageDown)
        Host.Start(Nothing)
        Host.Press(Keys.PageDown)
        Host.Start("supergt")
        Host.Press(Keys.PageUp)
        Assert.False(Played(wav))
    End Sub

    <Fact>
    Public Sub MrFusionReloadPlaysInEachOfItsCars()
        For Each model In {"comet", "maverick", "infernus", "turismo"}
            Host.Start(model)
            Dim wav = Sound("mrfreload.wav")
            Host.Press(Keys.PageDown)
            Assert.True(Played(wav), model)
        Next
        Host.Start("supergt")
        Dim other = Sound("mrfreload.wav")
        Host.Press(Keys.PageDown)
        Assert.False(Played(other))
    End Sub

    <Fact>
    Public Sub HoverModeSwapsCometAndHoverCar()
        Host.Start("comet")
        Dim comet = Car
        Dim hoverOn = Sound("HoverOn.wav")
        Host.Press(Keys.Oemcomma)
        ' One comma press swaps only once, because the period test after it needs a different key.
        Assert.True(Car.Model = "maverick" AndAlso Car.EngineRunning AndAlso Car IsNot comet)
        Assert.True(Played(hoverOn))
        Dim hoverOff = Sound("HoverOff.wav")
        Host.Press(Keys.OemPeriod)
        Assert.True(Car.Model = "comet" AndAlso Car.EngineRunning AndAlso Car IsNot comet)
        Assert.True(Played(hoverOff))
    End Sub

    <Fact>
    Public Sub HoverModeLeavesOtherCarsAndMissingModelAlone()
        Host.Start("infernus")
        Dim infernus = Car
        Host.Press(Keys.Oemcomma)
        Assert.Same(infernus, Car)
        ' With an empty model name, World.CreateVehicle gives Nothing, so the script returns
        ' before it deletes the comet.
        SetIni("BTTF2H", "")
        Host.Start("comet")
        Dim comet = Car
        Host.Press(Keys.Oemcomma)
        Assert.Same(comet, Car)
    End Sub

    <Fact>
    Public Sub HoverLiftPlaysOnceAfterEachSwap()
        Host.Start("comet")
        Host.Press(Keys.Oemcomma)
        Dim wav = Sound("HoverUp.wav")
        Host.Press(Keys.Up)
        Assert.True(Played(wav))
        ' This resets the access time of the same file that wav holds, so wav stays valid; up
        ' stays True until the period and comma swaps clear it.
        Sound("HoverUp.wav")
        Host.Press(Keys.Up)
        Assert.False(Played(wav))
        Host.Press(Keys.OemPeriod)
        Host.Press(Keys.Oemcomma)
        Sound("HoverUp.wav")
        Host.Press(Keys.Up)
        Assert.True(Played(wav))
    End Sub

    <Fact>
    Public Sub HoverBoostRaisesSpeedBy34()
        Host.Start("maverick")
        Car.Speed = 10
        Dim wav = Sound("HoverBoost.wav")
        Host.Press(Keys.LShiftKey)
        Assert.True(Played(wav))
        ' Speeds holds 10, so the last step, plus 34, leaves 44.
        Assert.Equal(44.0F, Car.Speed)
        LeaveTheCarDuring(Keys.LShiftKey)
        Host.ThePlayer.Character.WarpIntoVehicle(World.CreateVehicle("maverick", New Vector3), VehicleSeat.Driver)
        Host.Press(Keys.LShiftKey)
        ' The new car starts at speed 0, giving 0 + 34; the ramp runs at all only because the
        ' interrupted ramp cleared boosting.
        Assert.Equal(34.0F, Car.Speed)
    End Sub

    <Fact>
    Public Sub TrainTestRampsTheBttf3RRCar()
        ' Console output is captured, so the text shown during the press can be checked.
        Dim shown As New StringWriter
        Console.SetOut(shown)
        Host.Start("comet")
        Host.Press(Keys.F4)
        Assert.Equal(0.0F, Car.Speed)
        Host.Start("turismo")
        Dim wav = Sound("ready.wav")
        Host.Press(Keys.F4)
        Assert.Contains("Ready To Go!", shown.ToString())
        Assert.True(Played(wav))
        Assert.Equal(32.8F, Car.Speed)
        Assert.False(Car.EngineRunning)
        LeaveTheCarDuring(Keys.F4)
    End Sub

    <Fact>
    Public Sub EditedIniIsReadAtTheNextPress()
        Host.Start("banshee")
        Dim wav = Sound("preload.wav")
        Host.Press(Keys.PageDown)
        Assert.False(Played(wav))
        ' The first press was silent because banshee is not in the file; the script reopens the
        ' file on each press, so this edit counts at once.
        SetIni("BTTF1", "banshee")
        Host.Press(Keys.PageDown)
        Assert.True(Played(wav))

        SetIni("BTTF2", "banshee")
        Host.Press(Keys.Oemcomma)
        Assert.True(Car.Model = "maverick")
        Dim lift = Sound("HoverUp.wav")
        ' The key name is parsed with case ignored, so Down becomes the lift key and Up stops
        ' working.
        SetIni("HoverUp", "Down")
        Host.Press(Keys.Up)
        Assert.False(Played(lift))
        Host.Press(Keys.Down)
        Assert.True(Played(lift))
        Host.Press(Keys.OemPeriod)
        Assert.True(Car.Model = "banshee")
        ' BTTF2 still names banshee, so the comet no longer counts as the road car and comma
        ' leaves it alone.
        Host.Start("comet")
        Host.Press(Keys.Oemcomma)
        Assert.True(Car.Model = "comet")
    End Sub
End Class
