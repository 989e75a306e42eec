' Stand-in for the game and its script host: run from the game folder, it creates every script in
' the scripts' library, puts the player in a car of the model named by the first argument (on foot
' without one), and presses the keys named on standard input, one a line.
Public Module Host
    Public ReadOnly ThePlayer As New Player
    Private ReadOnly Scripts As New List(Of Script)

    Public Sub Start(carModel As String)
        Scripts.Clear()
        For Each type In Reflection.Assembly.LoadFrom(Path.Combine(Game.InstallFolder, "TestScriptVB.dll")).GetTypes()
            If type.IsSubclassOf(GetType(Script)) Then Scripts.Add(Activator.CreateInstance(type))
        Next
        ThePlayer.Character = New Ped
        If carModel <> "" Then ThePlayer.Character.WarpIntoVehicle(World.CreateVehicle(carModel, New Vector3), VehicleSeat.Driver)
    End Sub

    Public Sub Press(key As Keys)
        For Each script In Scripts
            script.RaiseKeyDown(key)
        Next
    End Sub

    Sub Main(args As String())
        Start(If(args.Length > 0, args(0), Nothing))
        Dim line = Console.ReadLine()
        Do While line IsNot Nothing
            line = line.Trim()
            Dim key As Keys
            If [Enum].TryParse(line, True, key) Then
                Press(key)
                Dim car = ThePlayer.Character.CurrentVehicle
                If car Is Nothing Then
                    Console.WriteLine(line & ": on foot")
                Else
                    Console.WriteLine(line & ": in " & car.Model.Name & ", speed " & car.Speed & ", engine " & If(car.EngineRunning, "running", "off"))
                End If
            Else
                Console.WriteLine(line & " is no key's name, skipped")
            End If
            line = Console.ReadLine()
        Loop
        ' The last key's sound plays in the background.
        Threading.Thread.Sleep(1000)
    End Sub
End Module
