' Four independent game scripts react to key presses while the player sits in a vehicle whose
' model matches a name read from TestScriptVB.ini in the scripts folder, and they play .wav files
' from scripts\sound. Two of them only play a reload sound on PageDown, each for its own set of
' models. HoverMode swaps the car for the hover model on comma and back on period, and plays a
' one-shot sound on the configured hover-up key, using a flag that each swap resets. HoverBoost,
' on left Shift in the hover model, raises the car's speed over about 7.4 seconds while a flag
' blocks overlapping ramps. The classes share no state, and each opens the settings file inside
' its own KeyDown handler.
Imports System
Imports System.Windows.Forms
Imports GTA

''' <summary>
''' Plays preload.wav when PageDown (Keys.Next) is pressed in the car named by the BTTF1 setting
''' under MODELS, which falls back to supergt when no such entry exists.
''' </summary>
Public Class PlutoniumReloadSound
	Inherits Script
	
	Dim Ini As SettingsFile
    
    Private Sub PlayReload(sender As Object, e As GTA.KeyEventArgs) Handles MyBase.KeyDown
    	' The file is opened before the key is checked, so this happens on every key press, not
    	' only on PageDown.
    	Ini = SettingsFile.Open(Game.InstallFolder & "\scripts\TestScriptVB.ini")
    	
    	' VB's And evaluates both sides, so isInVehicle is read on every key press, while the
    	' vehicle model is read only inside this If, after the player is known to be in a vehicle.
    	If (e.Key = Keys.Next) And (Player.Character.isInVehicle) Then 
    		Dim PlayerCar As String = Ini.GetValueString("BTTF1", "MODELS", "supergt")
    		If Player.Character.CurrentVehicle.Model = PlayerCar Then
    			My.Computer.Audio.Play(Game.InstallFolder & "\scripts\sound\preload.wav")
            End If 
         End If
    End Sub
End Class

''' <summary>
''' Uses the same PageDown trigger for any of four configured models, defaulting to comet, maverick,
''' infernus and turismo; if a name here also matches BTTF1, both this class and the one above react
''' to the same press.
''' </summary>
Public Class MrFusionReloadSound
	Inherits Script
	
	Dim Ini As SettingsFile
    
    Private Sub PlayReload(sender As Object, e As GTA.KeyEventArgs) Handles MyBase.KeyDown
    
    	If (e.Key = Keys.Next) And (Player.Character.isInVehicle) Then 
    	
    	' Unlike the class above, the file is opened only after the key and vehicle checks pass.
    	Ini = SettingsFile.Open(Game.InstallFolder & "\scripts\TestScriptVB.ini")
	    Dim Comet As String = Ini.GetValueString("BTTF2", "MODELS", "comet")
	    Dim MVH As String = Ini.GetValueString("BTTF2H", "MODELS", "maverick")
	    Dim Infernus As String = Ini.GetValueString("BTTF3", "MODELS", "infernus")
    	Dim Turi As String = Ini.GetValueString("BTTF3RR", "MODELS", "turismo")
    	
    		' Or does not short-circuit, so all four comparisons run, and a match on any one of
    		' them plays mrfreload.wav.
    		If Player.Character.CurrentVehicle.Model = Comet Or Player.Character.CurrentVehicle.Model = MVH Or Player.Character.CurrentVehicle.Model = Infernus Or Player.Character.CurrentVehicle.Model = Turi Then
    			My.Computer.Audio.Play(Game.InstallFolder & "\scripts\sound\mrfreload.wav")
            End If 
        End If
    End Sub
End Class

''' <summary>
''' Replaces the vehicle the player sits in, swapping between the BTTF2 car on comma and the BTTF2H
''' hover car on period, and plays HoverUp.wav on the hover-up key.
''' </summary>
Public Class HoverMode
	Inherits Script
	
	Dim Ini As SettingsFile
	''' <summary>
	''' False at start and after either swap, and True once HoverUp.wav has played; while it is True
	''' the hover-up key does nothing, so the sound plays at most once per swap.
	''' </summary>
	Dim up As Boolean
    
    Private Sub HoverOnMode(sender As Object, e As GTA.KeyEventArgs) Handles MyBase.KeyDown
    
    	' Opened on every key press; the block further down opens the file again.
    	Ini = SettingsFile.Open(Game.InstallFolder & "\scripts\TestScriptVB.ini")
    	
    	' Both swap checks read the current vehicle's model, so they run only while the player is
    	' in a vehicle.
    	If Player.Character.isInVehicle Then
    	
	    Dim PlayerCar As String = Ini.GetValueString("BTTF2", "MODELS", "comet")
	    Dim NewCar As String = Ini.GetValueString("BTTF2H", "MODELS", "maverick")
    	
    		' The swap needs both the BTTF2 model and the comma key; because And does not
    		' short-circuit, the model is read on every key press made in a vehicle.
    		If (Player.Character.CurrentVehicle.Model = PlayerCar) And (e.Key = Keys.Oemcomma) Then
	  	    Dim Delorean As Model = NewCar
    	    ' An offset of zero places the new car at the player's own position.
    	    Dim Spawn As GTA.Vehicle = World.CreateVehicle(Delorean, Player.Character.GetOffsetPosition(New Vector3(0, 0, 0)))
    
			' Returning here, before the Delete below, leaves the player in the original car when
			' the new one could not be created.
			If Spawn Is Nothing Then
		    	Return
	    	End If

    	    Player.Character.CurrentVehicle.Delete()
	        Player.Character.WarpIntoVehicle(Spawn, VehicleSeat.Driver)
	        My.Computer.Audio.Play(Game.InstallFolder & "\scripts\sound\HoverOn.wav")
	        up = False
	        ' CurrentVehicle now refers to the spawned car, so this starts the new car's engine.
	        Player.Character.CurrentVehicle.EngineRunning = true

	        Spawn.NoLongerNeeded()
	       End If
	       
	       ' This check runs after the first swap in the same press, when CurrentVehicle may
	       ' already be the hover car; it requires the period key, so a comma press that swapped
	       ' the hover car in does not swap it straight back.
	       If (Player.Character.CurrentVehicle.Model = NewCar) And (e.Key = Keys.OemPeriod) Then
	  	    ' Swapping back builds the BTTF2 model from PlayerCar and mirrors the block above, but
	  	    ' plays HoverOff.wav.
	  	    Dim Delorean As Model = PlayerCar
    	    Dim Spawn As GTA.Vehicle = World.CreateVehicle(Delorean, Player.Character.GetOffsetPosition(New Vector3(0, 0, 0)))
    
			If Spawn Is Nothing Then
		    	Return
	    	End If

    	    Player.Character.CurrentVehicle.Delete()
	        Player.Character.WarpIntoVehicle(Spawn, VehicleSeat.Driver)
	        My.Computer.Audio.Play(Game.InstallFolder & "\scripts\sound\HoverOff.wav")
	        Player.Character.CurrentVehicle.EngineRunning = true
	        up = False

	        Spawn.NoLongerNeeded()
	       End If
	       
       End If
    
    	
    	' This runs on the same press as the swaps; if HoverUp were set to the comma key, the
    	' press that swaps the hover car in would also play HoverUp.wav, since up has just been
    	' cleared.
    	If Player.Character.isInVehicle Then
        	Ini = SettingsFile.Open(Game.InstallFolder & "\scripts\TestScriptVB.ini")
	    	Dim NewCar As String = Ini.GetValueString("BTTF2H", "MODELS", "maverick")
    		' The key is read from the HoverUp entry under SETTINGS and falls back to the Up arrow
    		' key.
    		Dim HoverKey As Keys = Ini.GetValueKey("HoverUp", "SETTINGS", Keys.Up)
    	
	           If (e.Key = HoverKey) And (Player.Character.CurrentVehicle.Model = NewCar) Then
    	
	           	If up Then
	           		    Return
	           	End If
	           		
	           	If Not up Then
	           		My.Computer.Audio.Play(Game.InstallFolder & "\scripts\sound\HoverUp.wav")
	           		up = True
	           	End If
	           End If
	       End If
    End Sub
End Class

''' <summary>
''' On left Shift in the BTTF2H hover car, plays HoverBoost.wav and then sets the car's speed in 102
''' timed steps, each to the starting speed plus a fixed offset, from +1 up to +34.
''' </summary>
Public Class HoverBoost
	Inherits Script
	
	Dim Ini As SettingsFile
	''' <summary>
	''' True while a speed ramp is running in this handler.
	''' </summary>
	Dim boosting As Boolean
    
    Private Sub BoostHoverCar(sender As Object, e As GTA.KeyEventArgs) Handles MyBase.KeyDown
    	
    	' Opened on every key press, before the Shift check.
    	Ini = SettingsFile.Open(Game.InstallFolder & "\scripts\TestScriptVB.ini")
    	
    	If (e.Key = Keys.LShiftKey) And (Player.Character.isInVehicle) Then 
    		Dim PlayerCar As String = Ini.GetValueString("BTTF2H", "MODELS", "maverick")
    		If Player.Character.CurrentVehicle.Model = PlayerCar Then
    			' The sound starts before the boosting check below, so a Shift press during a
    			' running ramp still plays it again before returning.
    			My.Computer.Audio.Play(Game.InstallFolder & "\scripts\sound\HoverBoost.wav")
        		If PlayerCar Is Nothing Then
				Return
				End If
				
				' boosting is set before the first pause and cleared after the last one, or once the
				' car is gone, so a second Shift press during the ramp returns here instead of
				' starting another ramp.
				If boosting Then
	           		    Return
	           	End If
	           		
	           	If Not boosting Then
	           		boosting = True
    	            Try
    	            ' Speeds is an Integer, so the current speed is rounded to a whole number when
    	            ' captured: 10.6 gives 11, which makes the first step 12 and the last 45.
    	            ' Every step adds its offset to this captured value rather than to the live
    	            ' speed, so anything that slows the car between steps is overwritten at the
    	            ' next step.
    	            Dim Speeds As Integer = Player.Character.CurrentVehicle.Speed
    	
    	            ' The first 8 steps (+1 to +8) wait 30 ms each. The next 4 (+9 to +12) and the
    	            ' 40 steps from +12.2 to +20 wait 50 ms each. The last 50 steps, from +20.2,
    	            ' wait 100 ms through two Wait(50) calls. That totals 240 + 200 + 2000 + 5000
    	            ' = 7440 ms, with each Wait pausing this handler between speed changes.
    	            Player.Character.CurrentVehicle.Speed = Speeds + 1
    				Wait(30)
    				Player.Character.CurrentVehicle.Speed = Speeds + 2
    				Wait(30)
    				Player.Character.CurrentVehicle.Speed = Speeds + 3
    				Wait(30)
    				Player.Character.CurrentVehicle.Speed = Speeds + 4
    				Wait(30)
    				Player.Character.CurrentVehicle.Speed = Speeds + 5
    				Wait(30)
    				Player.Character.CurrentVehicle.Speed = Speeds + 6
    				Wait(30)
    				Player.Character.CurrentVehicle.Speed = Speeds + 7
    				Wait(30)
    				Player.Character.CurrentVehicle.Speed = Speeds + 8
    				Wait(30)
    				Player.Character.CurrentVehicle.Speed = Speeds + 9
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 10
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 11
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 12
    				Wait(50)
    				' From +12.2 the offset grows by 0.2 per 50 ms step until it reaches +20.
    				Player.Character.CurrentVehicle.Speed = Speeds + 12.2
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 12.4
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 12.6
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 12.8
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 13
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 13.2
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 13.4
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 13.6
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 13.8
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 14
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 14.2
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 14.4
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 14.6
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 14.8
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 15
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 15.2
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 15.4
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 15.6
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 15.8
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 16
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 16.2
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 16.4
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 16.6
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 16.8
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 17
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 17.2
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 17.4
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 17.6
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 17.8
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 18
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 18.2
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 18.4
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 18.6
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 18.8
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 19
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 19.2
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 19.4
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 19.6
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 19.8
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 20
    				Wait(50)
    				' From here on, each step is followed by two Wait(50) calls, so each new speed
    				' holds for 100 ms.
    				Player.Character.CurrentVehicle.Speed = Speeds + 20.2
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 20.4
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 20.6
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 20.8
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 21
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 21.2
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 21.4
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 21.6
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 21.8
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 22
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 22.2
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 22.4
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 22.6
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 22.8
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.2
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.4
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.6
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.8
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.1
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.3
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.6
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.7
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.8
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.2
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 23.4
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 24.6
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 24.8
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 25
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 25.6
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 25.8
    				Wait(50)
    				Wait(50)
    				' The offset now rises by 0.5 per step up to +33, then by 0.2 per step up to
    				' +34.
    				Player.Character.CurrentVehicle.Speed = Speeds + 26.5
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 27
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 27.5
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 28
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 28.5
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 29
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 29.5
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 30
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 30.5
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 31
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 31.5
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 32
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 32.5
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 33
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 33.2
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 33.4
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 33.6
    				Wait(50)
    				Wait(50)
    				Player.Character.CurrentVehicle.Speed = Speeds + 33.8
    				Wait(50)
    				Wait(50)
    				' The last step leaves the car at the captured speed plus 34, and nothing here
    				' restores the earlier speed afterwards.
    				Player.Character.CurrentVehicle.Speed = Speeds + 34
    				Wait(50)
    				Wait(50)
    	            Catch ex As NullReferenceException
    	            	' CurrentVehicle is Nothing once the player has left or lost the car, and the
    	            	' ramp ends there.
    	            End Try
    			    boosting = False
    			    End If
    		    End If
    	    End If
    End Sub
End Class
