' Stand-in for the game's world: the player, the cars and where they stand. It keeps just what the
' scripts read back from it.
Public Class Player
    Public Property Character As New Ped
End Class

Public Class Ped
    Public Property CurrentVehicle As Vehicle
    Public Property Position As Vector3

    Public Function isInVehicle() As Boolean
        Return CurrentVehicle IsNot Nothing
    End Function

    Public Function GetOffsetPosition(offset As Vector3) As Vector3
        Return New Vector3(Position.X + offset.X, Position.Y + offset.Y, Position.Z + offset.Z)
    End Function

    Public Sub WarpIntoVehicle(vehicle As Vehicle, seat As VehicleSeat)
        CurrentVehicle = vehicle
        Position = vehicle.Position
    End Sub
End Class

Public Class Vehicle
    Public Property Model As Model
    Public Property Position As Vector3
    Public Property Speed As Single
    Public Property EngineRunning As Boolean

    ' The car leaves the world; a player in it is left on foot.
    Public Sub Delete()
        If Host.ThePlayer.Character.CurrentVehicle Is Me Then Host.ThePlayer.Character.CurrentVehicle = Nothing
    End Sub

    ' The game may clear the car away when it likes; this world never does.
    Public Sub NoLongerNeeded()
    End Sub
End Class

Public Class Model
    Friend ReadOnly Name As String

    Public Sub New(name As String)
        Me.Name = name
    End Sub

    Public Shared Widening Operator CType(name As String) As Model
        Return New Model(name)
    End Operator

    Public Shared Operator =(model As Model, name As String) As Boolean
        Return String.Equals(model.Name, name, StringComparison.OrdinalIgnoreCase)
    End Operator

    Public Shared Operator <>(model As Model, name As String) As Boolean
        Return Not model = name
    End Operator
End Class

Public Structure Vector3
    Public X, Y, Z As Single

    Public Sub New(x As Single, y As Single, z As Single)
        Me.X = x
        Me.Y = y
        Me.Z = z
    End Sub
End Structure

Public Enum VehicleSeat
    Driver
End Enum

Public NotInheritable Class World
    ' Any model's name makes a car here; an empty one is no model.
    Public Shared Function CreateVehicle(model As Model, position As Vector3) As Vehicle
        If String.IsNullOrEmpty(model.Name) Then Return Nothing
        Return New Vehicle With {.Model = model, .Position = position}
    End Function
End Class

Public NotInheritable Class Game
    ' The folder the game runs from, the one that holds scripts\.
    Public Shared ReadOnly Property InstallFolder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)

    Public Shared Sub DisplayText(text As String)
        Console.WriteLine(text)
    End Sub
End Class
