Option Strict Off
Option Explicit On
Public Class Acquire
	Inherits System.Windows.Forms.Form
	' ==========================================================================
	' ParXch Analog Input Acquisition Demo, Main Form Module
	' ==========================================================================
	'
	' Initialize the ParXch System.
	' -----------------------------
	Private Sub Acquire_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		WorkingDir = System.IO.Directory.GetCurrentDirectory
		ParXchInitErrorMsg()
		
		' Default Controls.
		' -----------------
		DriverNameLst.Items.Clear()
		DriverNameLst.Items.Add("SrParXch0")
		DriverNameLst.Items.Add("SrParXch1")
		DriverNameLst.Items.Add("SrParXch2")
		' Selecting an item here keeps SelectedItem from being Nothing when Run reads it.
		DriverNameLst.SetSelected(0, True)
		
		ModelNameLst.Items.Clear()
		ModelNameLst.Items.Add("DEFAULT")
		ModelNameLst.Items.Add("PAR1CH")
		ModelNameLst.Items.Add("PAR4CH")
		ModelNameLst.Items.Add("PAR8CH")
		ModelNameLst.SetSelected(0, True)
		
		DemoState = DEMO_STOPPED
		
		StopBtn.Enabled = False
		
		' Instruct User.
		' --------------
		FileNumLbl.Enabled = False
		FileNumTxt.Enabled = False
		
	End Sub
	
	' --------------------------------------------------------------------------
	' MAIN LOOP
	' --------------------------------------------------------------------------
	Private Sub RunBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RunBtn.Click
		Dim Ads1210CrValue As Integer
		Dim ParXchErrorCode As Integer
		Dim Done As Short
		Dim XchSelection As Integer
		Dim DataFormat As Integer
		Dim GainLog As Integer
		Dim ArrayIndex As Integer
		Dim SamplesRead As Integer
		Dim SamplesLeft As Integer
		Dim SamplesPerChannel As Integer
		Dim SampleRate As Double
		
		' Get Parameters From Controls.
		' -----------------------------
		DriverName = DriverNameLst.SelectedItem.ToString
		XchSelection = ModelNameLst.SelectedIndex
		' These indexes follow the list order set in Acquire_Load; index 0, DEFAULT, asks the
		' driver for its model.
		If XchSelection = 1 Then
			XchModel = PARXCH_MODEL_PAR1CH
		ElseIf XchSelection = 2 Then 
			XchModel = PARXCH_MODEL_PAR4CH
		ElseIf XchSelection = 3 Then 
			XchModel = PARXCH_MODEL_PAR8CH
		Else
			XchModel = ParXchGetDefaultModel(DriverName)
		End If
		
		' Get Parameters From Model.
		' --------------------------
		If XchModel = PARXCH_MODEL_PAR1CH Then 
			ParXchAnalogChannels = PAR1CH_ANALOG_CHANNELS
			ModelName = "PAR1CH"
		ElseIf XchModel = PARXCH_MODEL_PAR4CH Then 
			ParXchAnalogChannels = PAR4CH_ANALOG_CHANNELS
			ModelName = "PAR4CH"
		ElseIf XchModel = PARXCH_MODEL_PAR8CH Then 
			ParXchAnalogChannels = PAR8CH_ANALOG_CHANNELS
			ModelName = "PAR8CH"
		Else
			MsgWords = "Unknown Xch Model # " & Str(XchModel) & vbCrLf
			MsgResponse = MsgBox(MsgWords, MsgBoxStyle.OkOnly, "ERR_DEVID")
			Me.Close()
			Exit Sub
		End If
		If PortModeOptBpp.Checked = True Then
			PortMode = PARXCH_PORT_MODE_BPP
		ElseIf PortModeOptEpp.Checked = True Then 
			PortMode = PARXCH_PORT_MODE_EPP
		ElseIf PortModeOptEcpBpp.Checked = True Then 
			PortMode = PARXCH_PORT_MODE_ECP_BPP
		ElseIf PortModeOptEcpEpp.Checked = True Then 
			PortMode = PARXCH_PORT_MODE_ECP_EPP
		Else
			' This fallback matches the ECP/BPP option that the designer checks by default.
			PortMode = PARXCH_PORT_MODE_ECP_BPP
		End If
		
		' Disable Controls.
		' -----------------
		DriverNameLbl.Enabled = False
		DriverNameLst.Enabled = False
		ModelNameLbl.Enabled = False
		ModelNameLst.Enabled = False
		PortModeFra.Enabled = False
		PortModeOptBpp.Enabled = False
		PortModeOptEpp.Enabled = False
		PortModeOptEcpBpp.Enabled = False
		PortModeOptEcpEpp.Enabled = False
		
		' Instruct User.
		' --------------
		FileNumLbl.Enabled = True
		FileNumTxt.Enabled = True
		FileNumTxt.Text = "None"
		FileNumTxt.Refresh()
		
		' Init file number.
		' -----------------
		FileNum = 0
		
		' Init Parameters for ParXchFullOpen. Must match hardware.
		' --------------------------------------------------------
		DataFormat = PARXCH_DF_SIGNED
		GainLog = PARXCH_GAIN_1
		SampleRate = PARXCH_SPS_DEFAULT
		
		' Open ParXch Device.
		' -------------------
		ParXchHandle = ParXchFullOpen(DriverName, XchModel, PortMode, DataFormat, GainLog, PARXCH_TURBO_16, PARXCH_DECIMATION_100Hz_T16, PARXCH_EXTRADECIMATION_MIN, PARXCH_UNUSED, Ads1210CrValue, ParXchErrorCode)
		' A handle of PARXCH_BAD_DEVHANDLE means the open failed; the error code then selects the
		' text from PARXCH_ERROR_MSG.
		If ParXchHandle = PARXCH_BAD_DEVHANDLE Then
			MsgWords = "Could not initialize " & ModelName & " board" & vbCrLf
			MsgWords = MsgWords & "Error is " & Str(ParXchErrorCode) & vbCrLf
			MsgWords = MsgWords & PARXCH_ERROR_MSG(ParXchErrorCode)
			MsgResponse = MsgBox(MsgWords, MsgBoxStyle.OkOnly, "ERR_INIT")
			Me.Close()
			Exit Sub
		End If
		
		' Init Acq Dataa Array.
		' ---------------------
		SamplesPerChannel = 128
		' For example, 128 samples per channel with 8 channels gives 1024 values, indexed 0 to
		' 1023.
		Nvalues = SamplesPerChannel * ParXchAnalogChannels
		DataArray = New Integer(Nvalues - 1){}
		
		' Write Data File Header.
		' -----------------------
		Write_Header(ParXchAnalogChannels, SamplesPerChannel, DataFormat, SampleRate, GainLog)
		
		' Start the ParXch Device Card
		' ----------------------------
		StopBtn.Enabled = True
		RunBtn.Enabled = False
		DemoState = DEMO_RUNNING
		ParXchStart(ParXchHandle)
		
		' Loop here until aborted by user or system error.
		' ------------------------------------------------
		Do While DemoState = DEMO_RUNNING
			
			' Read the data array, until it is full or the user stops.
			' --------------------------------------------------------
			Done = 0
			ArrayIndex = 0
			SamplesLeft = Nvalues
			Do While Done = 0
				' Each call receives the element at ArrayIndex and only the count still missing,
				' so a short read is continued in the next free slot instead of overwriting
				' earlier samples.
				SamplesRead = ParXchReadData(ParXchHandle, DataArray(ArrayIndex), SamplesLeft, ParXchErrorCode)
				SamplesLeft = SamplesLeft - SamplesRead
				ArrayIndex = ArrayIndex + SamplesRead
				If ParXchErrorCode <> PARXCH_ERROR_NONE Then
					MsgWords = "Read Data Error: "
					MsgWords = MsgWords & PARXCH_ERROR_MSG(ParXchErrorCode)
					MsgResponse = MsgBox(MsgWords, MsgBoxStyle.OkOnly, "ERR_READ")
					' ExitBtn_Click stops and closes the device and the form, so this handler must
					' return at once and never loop again on the closed handle.
					ExitBtn_Click(ExitBtn, New System.EventArgs())
					Exit Sub
				End If
				If SamplesLeft <= 0 Then Done = 1
				' DoEvents lets a Stop or Exit click run while this loop is active; the DemoState
				' check below is what ends the block early.
				System.Windows.Forms.Application.DoEvents()
				If DemoState <> DEMO_RUNNING Then Done = 1
			Loop
			
			' Write the data array to mass storage.
			' -------------------------------------
			Write_Data()
			
			' Play with GUI for fun and profit
			' --------------------------------
			FileNumTxt.Text = Str(FileNum - 1)
			FileNumTxt.Refresh()
			System.Windows.Forms.Application.DoEvents()
		Loop 
		
	End Sub
	
	''' <summary>
	''' Runs while RunBtn_Click is still active inside DoEvents; setting DemoState to DEMO_STOPPED is
	''' what ends its read loops.
	''' </summary>
	Private Sub StopBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopBtn.Click
		' Abort Acquisition. This routine is called by ExitBtn_Click, so don't end!
		' -------------------------------------------------------------------------
		ParXchStop(ParXchHandle)
		DemoState = DEMO_STOPPED
		RunBtn.Enabled = True
		StopBtn.Enabled = False
		ParXchClose(ParXchHandle)
		
		' Enable Controls.
		' ----------------
		DriverNameLbl.Enabled = True
		DriverNameLst.Enabled = True
		ModelNameLbl.Enabled = True
		ModelNameLst.Enabled = True
		PortModeFra.Enabled = True
		PortModeOptBpp.Enabled = True
		PortModeOptEpp.Enabled = True
		PortModeOptEcpBpp.Enabled = True
		PortModeOptEcpEpp.Enabled = True
		
		' Instruct User.
		' --------------
		FileNumLbl.Enabled = False
		FileNumTxt.Enabled = False
		
	End Sub
	
	Private Sub ExitBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitBtn.Click
		' Only stop when running, so ParXchStop and ParXchClose are not called with a handle that
		' was never opened or is already closed.
		If DemoState = DEMO_RUNNING Then
			StopBtn_Click(StopBtn, New System.EventArgs())
		End If
		Me.Close()
	End Sub
End Class
