Imports System.Windows.Forms
Imports GTA
''' <summary>
''' Script subclass whose only work happens in the KeyDown handler. Once started, one F4 press runs
''' a fixed speed ramp from 1.0 to 32.8 over about 18.4 seconds with the engine held off. The time
''' is 3000 ms of opening pauses plus about 15.4 s of timed steps.
''' </summary>
Public Class TrainTest
    Inherits Script
    ''' <summary>
    ''' Assigned at the start of every key event and read only later in that same event, by its one
    ''' GetValueString call, so a handle left over from an earlier event is never read. Keeping it
    ''' as a field therefore carries no settings from one key press to the next.
    ''' </summary>
    Private Ini As GTA.SettingsFile
    ''' <summary>
    ''' Private, and nothing in this class assigns it, so it holds the Boolean default False. Where
    ''' it is written to EngineRunning after the message, it switches the engine off like the writes
    ''' around it.
    ''' </summary>
    Private off As Boolean
    ''' <summary>
    ''' Runs for every key event the script receives, not only F4. The settings file is opened
    ''' before the key is checked. Once the F4 branch starts, the handler does
    ''' not return until the whole ramp has run or the player has left the car.
    ''' </summary>
    Private Sub TrainTest_KeyDown(ByVal sender As Object, ByVal e As GTA.KeyEventArgs) Handles MyBase.KeyDown
        ' Reopened on each key event. A change to the ini file is read at the next key press,
        ' because nothing here keeps the earlier handle.
        Ini = GTA.SettingsFile.Open(GTA.Game.InstallFolder + "\scripts\TestScriptVB.ini")
        ' Reads CurrentVehicle before any in-vehicle test. This line depends on the player being
        ' in a vehicle whenever the field is True.
        If off Then
            ' This runs ahead of the F4 test and outside the Try further down. When off is True it
            ' therefore executes for every key, and an exception from it leaves the handler before
            ' the key or the vehicle model is ever checked.
            Player.Character.CurrentVehicle.EngineRunning = False
        End If
        ' VB And evaluates both operands, so isInVehicle is called on every key press even when
        ' the key is not F4.
        If e.Key = Keys.F4 And Player.Character.isInVehicle() Then
            ' Check if the player has pressed F4 and is in a vehicle.
            Dim model As String = Ini.GetValueString("BTTF3RR", "MODELS", "turismo")
            ' Only the configured model starts the sequence. Any other vehicle, or the player on
            ' foot, leaves the handler without changing engine or speed.
            If Player.Character.CurrentVehicle.Model = model Then
                ' Check if the model in the script is in the model in ini file.
                If model Is Nothing Then
                    ' Leaves the handler before the Try. On this path the engine, the speed and
                    ' the sound are all left as they were, and no pause is made.
                    Return
                End If
                ' Only NullReferenceException is caught here. Any other exception type raised by a
                ' property write, the sound call or a pause still leaves the handler. The ini
                ' read, the model comparison and the off branch above sit outside this block, so a
                ' failure in any of them is not handled by this Catch.
                Try
                ' The engine is forced off before the sound and the message, so it is already off
                ' when the ready cue reaches the player.
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The path is built from the game install folder, the same base as the ini file,
                ' so both must sit under its scripts folder.
                My.Computer.Audio.Play(Game.InstallFolder + "\scripts\sound\ready.wav")
                ' My.Computer.Audio.Play given only a path plays in background mode and returns at
                ' once. This write therefore runs while the sound is just starting, not after it
                ' has finished, and the same holds for the message and the countdown that follow.
                Player.Character.CurrentVehicle.EngineRunning = False
                ' Shown right after the sound starts. The engine-off writes continue through the
                ' pauses that follow.
                Game.DisplayText("Ready To Go!")
                ' This write takes the off field instead of a literal. If off were True, the
                ' engine would be switched on here. The write after the first 300 ms pause would
                ' then switch it off again, so that effect would last one pause.
                Player.Character.CurrentVehicle.EngineRunning = off
                ' Ten 300 ms pauses, each followed by an engine-off write, give 3000 ms between
                ' the message and the first speed write. Changing the count or the length shifts
                ' the whole ramp later or earlier.
                Script.Wait(300)
                ' From here each 300 ms pause is followed by an engine-off write. During the
                ' countdown, anything that turns the engine back on is undone no later than 300 ms
                ' afterwards. This is the longest gap between engine writes anywhere in the
                ' sequence.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                ' After this write, five pauses have run. That puts the handler 1500 ms past the
                ' message, with half of the countdown still to come.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(300)
                ' Tenth and last countdown write, a nominal 3000 ms after the message. No pause
                ' separates it from the first Speed write, so the engine has just been set off
                ' when the ramp begins.
                Player.Character.CurrentVehicle.EngineRunning = False
                ' First speed write, made straight after the 3000 ms of pauses. From here each
                ' step re-reads CurrentVehicle, so every write goes to whatever vehicle the player
                ' occupies at that moment. Once the player has left the car, the ramp ends.
                Player.Character.CurrentVehicle.Speed = 1.0
                ' Each step switches the engine off before and after its Speed write and again
                ' after its pauses. Because this is reapplied at every step instead of once,
                ' anything that turns the engine back on lasts at most one pause, which is 50 to
                ' 200 ms depending on the phase.
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The 1.0 step lasts the same 60 ms as the 0.1 steps after it. The rise from 1.0
                ' to 1.2 therefore happens in a single step, at about 3.3 per second instead of
                ' about 1.7, which is twice the rate of its neighbours.
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The climb goes from 1.0 to 1.2, and from here it rises 0.1 per step. Each step
                ' holds for two 30 ms pauses, so the rate is 0.1 per 60 ms, about 1.7 per second.
                ' That phase runs 19 steps, 1.0 through 2.9, for 1140 ms.
                Player.Character.CurrentVehicle.Speed = 1.2
                ' The engine-off write straight after each Speed write puts both values in place
                ' before the step's first pause begins. The write after the pauses repeats it, so
                ' the engine setting is reapplied at both ends of every hold.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' From 1.3 to 2.9 every step has the same five statements: a Speed write, an
                ' engine-off write, two 30 ms pauses, and another engine-off write. Adding or
                ' removing a step shifts every later write by 60 ms. For example, one more step
                ' here would move the 3.0 write from 4140 ms to 4200 ms after the message.
                Player.Character.CurrentVehicle.Speed = 1.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 1.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 1.5 is written 3240 ms after the message. That is 3060 ms for 1.2, plus three 60
                ' ms steps.
                Player.Character.CurrentVehicle.Speed = 1.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 1.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 1.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 1.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 1.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 2.0 is written 3540 ms after the message. That is 3000 ms of countdown, 60 ms at
                ' 1.0, and then eight 60 ms steps from 1.2 through 1.9.
                Player.Character.CurrentVehicle.Speed = 2.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 2.1
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 2.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 2.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 2.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 2.5 comes at 3840 ms, thirteen 60 ms steps after 1.2. At this point the speed
                ' has risen 1.5 in 840 ms.
                Player.Character.CurrentVehicle.Speed = 2.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 2.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 2.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 2.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' Last of the 60 ms steps. 2.9 is written at 4080 ms and held until 4140 ms, when
                ' 3.0 follows.
                Player.Character.CurrentVehicle.Speed = 2.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' From 3.0 each step holds 80 ms (30 + 50). Steps 3.0 through 4.0 rise 0.1 each,
                ' 11 steps taking 880 ms, about 1.25 per second.
                Player.Character.CurrentVehicle.Speed = 3.0
                ' 3.0 lands 4140 ms after the message. The only change in shape from the earlier
                ' steps is that the second pause is 50 ms, which stretches each step from 60 ms to
                ' 80 ms.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.1
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 3.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 4.0 is the last 0.1 step. It is written at 4940 ms, which is 4140 ms plus ten 80
                ' ms steps, and the next write jumps 0.2 to 4.2.
                Player.Character.CurrentVehicle.Speed = 4.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The increment doubles to 0.2 per 80 ms step, about 2.5 per second. It runs for
                ' 40 values, 4.2 through 12.0.
                Player.Character.CurrentVehicle.Speed = 4.2
                ' Engine-off for 4.2, which was written at 5020 ms. The step length stays at 80
                ' ms, so doubling the increment alone doubles the rate of climb.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 4.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 4.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 4.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 5.0 comes at 5340 ms, four 80 ms steps after 4.2 at 5020 ms.
                Player.Character.CurrentVehicle.Speed = 5.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 5.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 5.4
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The pauses run 50 then 30 here instead of 30 then 50. The step still lasts 80
                ' ms, because only the sum of the pauses sets its length.
                Script.Wait(50)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 5.6
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 5.6 also uses the 50 then 30 order, and from 5.8 the usual 30 then 50 returns.
                ' The speed written and the time it is held are the same either way.
                Script.Wait(50)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 5.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 6.0 is written at 5740 ms, nine 80 ms steps after 4.2.
                Player.Character.CurrentVehicle.Speed = 6.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 6.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 6.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 6.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 6.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 7.0 is written at 6140 ms (5020 + 14 × 80). It is the last whole number reached
                ' before the shortened hold at 7.6.
                Player.Character.CurrentVehicle.Speed = 7.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 7.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 7.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 7.6
                Player.Character.CurrentVehicle.EngineRunning = False
                ' This step has a single 50 ms pause instead of 80 ms, so 7.6 is held 30 ms
                ' shorter than its neighbours.
                Script.Wait(50)
                ' Because 7.6 gets only 50 ms, 7.8 follows at 6430 ms rather than 6460 ms. 4.2
                ' came at 5020 ms, seventeen 80 ms steps then put 7.6 at 6380 ms, and 50 ms more
                ' gives 6430 ms.
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 7.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 8.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 8.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 8.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 8.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 8.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 9.0 comes at 6910 ms, six 80 ms steps after 7.8 at 6430 ms.
                Player.Character.CurrentVehicle.Speed = 9.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 9.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 9.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 9.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 9.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 10.0 is written at 7310 ms, which is 6430 ms at 7.8 plus eleven 80 ms steps.
                ' Every write from here on is 30 ms earlier than it would be with a full 80 ms
                ' hold at 7.6.
                Player.Character.CurrentVehicle.Speed = 10.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 10.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 10.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 10.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 10.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 11.0 is written at 7710 ms, five 80 ms steps after 10.0.
                Player.Character.CurrentVehicle.Speed = 11.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 11.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 11.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 11.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 11.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 12.0, the last 0.2 step, is written at 8110 ms and held 80 ms. The 0.3 steps
                ' therefore begin at 8190 ms.
                Player.Character.CurrentVehicle.Speed = 12.0
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The pauses are again 50 then 30, and the total stays 80 ms.
                Script.Wait(50)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The increment becomes 0.3 per 80 ms step, about 3.75 per second, which is the
                ' fastest part of the ramp. It covers 52 values, 12.3 through 27.6, in 4160 ms.
                Player.Character.CurrentVehicle.Speed = 12.3
                ' Engine-off for 12.3, which was written at 8190 ms. Like 12.0 before it, this
                ' step and the next use 50 then 30, and the usual 30 then 50 resumes from 12.9.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 12.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 12.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 13.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 13.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 13.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 14.1
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 14.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 14.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 15.0 is written at 8910 ms, nine 80 ms steps after 12.3 at 8190 ms.
                Player.Character.CurrentVehicle.Speed = 15.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 15.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 15.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 15.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 16.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 16.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 16.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 17.1
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 17.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 17.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 18.0 is written at 9710 ms (8190 + 19 × 80).
                Player.Character.CurrentVehicle.Speed = 18.0
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 18.0 uses the 50 then 30 order, as do 12.3, 12.6 and 27.0 in this phase. Every
                ' step here is still 80 ms, so the order does not move any later write.
                Script.Wait(50)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 18.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 18.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 18.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 19.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 19.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 19.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 20.1
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 20.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 20.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 21.0 is written at 10510 ms, twenty-nine 0.3 steps of 80 ms after 12.3 (8190 +
                ' 29 × 80).
                Player.Character.CurrentVehicle.Speed = 21.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 21.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 21.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 21.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 22.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 22.5 is written at 10910 ms (8190 + 34 × 80).
                Player.Character.CurrentVehicle.Speed = 22.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 22.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 23.1
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 23.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 23.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 24.0 comes at 11310 ms (8190 + 39 × 80). The rise from 12.3 to here is 11.7 in
                ' 3120 ms. The remaining rise of 8.8, up to 32.8 at 18260 ms, is spread over 6950
                ' ms because the later steps add less and most of them last longer.
                Player.Character.CurrentVehicle.Speed = 24.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 24.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 24.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 24.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 25.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 25.5 is written at 11710 ms (8190 + 44 × 80).
                Player.Character.CurrentVehicle.Speed = 25.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 25.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 26.1
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 26.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 26.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 27.0 is written at 12110 ms, forty-nine 80 ms steps after 12.3.
                Player.Character.CurrentVehicle.Speed = 27.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(30)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 27.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 27.6, the last 0.3 step, is written at 12270 ms (8190 + 51 × 80) and held until
                ' 12350 ms.
                Player.Character.CurrentVehicle.Speed = 27.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The increment drops back to 0.2. 27.8 is then held through two rounds of pauses,
                ' 160 ms, before the jump of 0.4 to 28.2.
                Player.Character.CurrentVehicle.Speed = 27.8
                ' 27.8 is written at 12350 ms. Its hold covers two pause rounds, so it lasts 160
                ' ms, and 28.2 follows at 12510 ms.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' A second round of pauses without a Speed write. It only extends the hold at 27.8
                ' and reapplies the engine setting.
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 28.2, written at 12510 ms, keeps the 80 ms two-pause shape. 28.4, written after
                ' it at 12590 ms, is the first step with three pauses.
                Player.Character.CurrentVehicle.Speed = 28.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 28.4
                Player.Character.CurrentVehicle.EngineRunning = False
                ' From here three pauses per step lengthen it. 30 + 50 + 50 gives 130 ms at 28.4,
                ' so the climb slows to about 1.5 per second.
                Script.Wait(30)
                Script.Wait(50)
                ' This third pause is what raises the step from 80 ms to 130 ms. 28.6 follows at
                ' 12720 ms.
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 28.6
                Player.Character.CurrentVehicle.EngineRunning = False
                ' This step totals 110 ms (30 + 30 + 50), the one shorter hold in this stretch.
                Script.Wait(30)
                ' 28.6 is held for 110 ms, from 12720 ms to 12830 ms, when 28.8 is written.
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 28.8
                Player.Character.CurrentVehicle.EngineRunning = False
                ' Back to 130 ms (50 + 30 + 50). Steps stay at 0.2 each until 30.0, six values
                ' 29.0 through 30.0 taking 780 ms.
                Script.Wait(50)
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 29.0 arrives at 12960 ms, after 130 ms at 28.8. From here to 30.0 each step
                ' repeats the 30, 50, 50 pattern.
                Player.Character.CurrentVehicle.Speed = 29.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 29.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 29.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 29.6 is written at 13350 ms, three 130 ms steps after 29.0.
                Player.Character.CurrentVehicle.Speed = 29.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 29.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 30.0 is written at 13610 ms, five 130 ms steps after 29.0. It is held 130 ms,
                ' until 30.1 at 13740 ms.
                Player.Character.CurrentVehicle.Speed = 30.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The increment falls to 0.1 per 130 ms step, about 0.77 per second. It covers
                ' 30.1 through 31.0.
                Player.Character.CurrentVehicle.Speed = 30.1
                ' Engine-off for 30.1, written at 13740 ms. The increment halves while the 130 ms
                ' hold stays the same, so the rate halves too, from about 1.5 to about 0.77 per
                ' second.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 30.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 30.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 30.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 30.5 comes at 14260 ms (13740 + 4 × 130).
                Player.Character.CurrentVehicle.Speed = 30.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 30.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 30.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 30.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 30.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 31.0 is written at 14910 ms, nine 130 ms steps after 30.1, and 31.1 follows at
                ' 15040 ms.
                Player.Character.CurrentVehicle.Speed = 31.0
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The pause order changes again to 50 + 30 + 50, still 130 ms.
                Script.Wait(50)
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 31.1
                Player.Character.CurrentVehicle.EngineRunning = False
                ' Each step now has two rounds of pauses, each with an engine-off write after it,
                ' 160 ms in total. That gives 0.1 per 160 ms for 31.1 through 31.4.
                Script.Wait(30)
                Script.Wait(50)
                ' Here the engine-off write sits between two pause rounds, not only around the
                ' Speed write. The engine setting is therefore reapplied every 80 ms, even though
                ' the speed changes only every 160 ms.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 31.2 is written at 15200 ms, 160 ms after 31.1. Four such steps carry the speed
                ' from 31.1 through 31.4 and end at 15680 ms.
                Player.Character.CurrentVehicle.Speed = 31.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 31.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 31.4 is written at 15520 ms (15040 + 3 × 160). It is the last step with two 80
                ' ms rounds.
                Player.Character.CurrentVehicle.Speed = 31.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 31.5 is written at 15680 ms. Its 180 ms hold puts 31.6 at 15860 ms.
                Player.Character.CurrentVehicle.Speed = 31.5
                Player.Character.CurrentVehicle.EngineRunning = False
                ' The second round uses 50 + 50, making this step 180 ms.
                Script.Wait(30)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' This is the second round of the step. Its two 50 ms pauses replace the usual 30
                ' and 50, adding 20 ms to the standard 160 ms.
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 31.6
                Player.Character.CurrentVehicle.EngineRunning = False
                ' Every pause is 50 ms, four per step, for 200 ms per 0.1. That is 0.5 per second,
                ' the slowest part of the ramp, for 31.6 through 32.7.
                Script.Wait(50)
                Script.Wait(50)
                ' Mid-step engine-off after the first 100 ms round. With every pause at 50 ms, the
                ' gap between engine writes is 100 ms throughout this phase.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 31.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 31.8 is written at 16260 ms, two 200 ms steps after 31.6.
                Player.Character.CurrentVehicle.Speed = 31.8
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 31.9
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 32.0 arrives at 16660 ms, four 200 ms steps after 31.6.
                Player.Character.CurrentVehicle.Speed = 32.0
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 32.1
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 32.2 is written at 17060 ms (15860 + 6 × 200).
                Player.Character.CurrentVehicle.Speed = 32.2
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 32.3
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 32.4 is written at 17460 ms (15860 + 8 × 200). Three more 200 ms steps bring
                ' 32.7 at 18060 ms.
                Player.Character.CurrentVehicle.Speed = 32.4
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Player.Character.CurrentVehicle.Speed = 32.5
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 32.6 is written at 17860 ms, ten 200 ms steps after 31.6.
                Player.Character.CurrentVehicle.Speed = 32.6
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' 32.7, the last 200 ms step, is held until 18260 ms, when 32.8 is written.
                Player.Character.CurrentVehicle.Speed = 32.7
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                Player.Character.CurrentVehicle.EngineRunning = False
                ' Final value. Only one round of 100 ms follows before the handler ends.
                Player.Character.CurrentVehicle.Speed = 32.8
                ' 32.8 is written at 18260 ms. With only one 100 ms round after it, the final
                ' value is held half as long as each of the values before it.
                Player.Character.CurrentVehicle.EngineRunning = False
                Script.Wait(50)
                Script.Wait(50)
                ' The last pause has run, so this write comes a nominal 18360 ms after the
                ' message, the end of the timed sequence.
                Player.Character.CurrentVehicle.EngineRunning = False
                ' After these last writes the handler returns. Nothing in this class keeps the
                ' engine off or the speed at 32.8 after that.
                Player.Character.CurrentVehicle.EngineRunning = False
                ' These closing engine-off writes follow one another with no pause between them.
                ' They all take effect at the end of the sequence, about 18360 ms after the
                ' message.
                Player.Character.CurrentVehicle.EngineRunning = False
                Catch ex As NullReferenceException
                    ' CurrentVehicle is Nothing once the player has left or lost the car, and the
                    ' ramp ends there.
                End Try
            End If
        End If
    End Sub
End Class
