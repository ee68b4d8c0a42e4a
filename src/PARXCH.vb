Module PARXCH

    ' Global definitions for parxch multi-channel
    ' Converted from the parxch.h file

    '_____________________________________________________________________________
    ' /Parxch versions
    Public Const PARXCH_MODEL_UNKNOWN = 0
    ''' <summary>
    ''' Each model number equals that board's analog channel count: PAR8CH is 8, matching
    ''' PAR8CH_ANALOG_CHANNELS. UNKNOWN is 0 and matches no board.
    ''' </summary>
    Public Const PARXCH_MODEL_PAR1CH = 1
    Public Const PARXCH_MODEL_PAR4CH = 4
    Public Const PARXCH_MODEL_PAR8CH = 8
    '_____________________________________________________________________________
    ' PAR8CH specific
    Public Const PAR8CH_ANALOG_CHANNELS = 8
    Public Const PAR8CH_DIGITAL_CHANNELS = 1
    Public Const PAR8CH_GPS_CHANNELS = 1
    Public Const PAR8CH_COUNTER_CHANNELS = 1

    Public Const PAR8CH_ANAPLOT_CHANNELS = 8
    Public Const PAR8CH_DIGPLOT_CHANNELS = 4
    Public Const PAR8CH_GPSPLOT_CHANNELS = 1
    Public Const PAR8CH_CNTPLOT_CHANNELS = 0

    Public Const PAR8CH_MODELNAME = "PAR8CH"

    '_____________________________________________________________________________
    ' PAR4CH specific
    Public Const PAR4CH_ANALOG_CHANNELS = 4
    Public Const PAR4CH_DIGITAL_CHANNELS = 0
    Public Const PAR4CH_GPS_CHANNELS = 1
    Public Const PAR4CH_COUNTER_CHANNELS = 0

    Public Const PAR4CH_ANAPLOT_CHANNELS = 4
    Public Const PAR4CH_DIGPLOT_CHANNELS = 0
    Public Const PAR4CH_GPSPLOT_CHANNELS = 1
    Public Const PAR4CH_CNTPLOT_CHANNELS = 0

    Public Const PAR4CH_MODELNAME = "PAR4CH"

    '_____________________________________________________________________________
    ' PAR1CH specific
    Public Const PAR1CH_ANALOG_CHANNELS = 1
    Public Const PAR1CH_DIGITAL_CHANNELS = 0
    Public Const PAR1CH_GPS_CHANNELS = 1
    Public Const PAR1CH_COUNTER_CHANNELS = 0

    Public Const PAR1CH_ANAPLOT_CHANNELS = 1
    Public Const PAR1CH_DIGPLOT_CHANNELS = 0
    Public Const PAR1CH_GPSPLOT_CHANNELS = 1
    Public Const PAR1CH_CNTPLOT_CHANNELS = 0

    Public Const PAR1CH_MODELNAME = "PAR1CH"

    '_____________________________________________________________________________
    ' PARXCH FAMILY limits
    '_____________________________________________________________________________

    ' hardware arrangement constants
    Public Const PARXCH_MAX_ANALOG_CHANNELS = 8
    Public Const PARXCH_MAX_DIGITAL_CHANNELS = 1
    Public Const PARXCH_MAX_GPS_CHANNELS = 1
    Public Const PARXCH_MAX_COUNTER_CHANNELS = 1

    ''' <summary>
    ''' Each MAX equals the PAR8CH figure, the largest of the three models, so anything sized by
    ''' these fits every model. Keep them in step if a model's counts change.
    ''' </summary>
    Public Const PARXCH_MAX_ANAPLOT_CHANNELS = 8
    Public Const PARXCH_MAX_DIGPLOT_CHANNELS = 4
    Public Const PARXCH_MAX_GPSPLOT_CHANNELS = 1
    Public Const PARXCH_MAX_CNTPLOT_CHANNELS = 0

    ' Parxch MODEL
    Public Const PARXCH_MODEL = 0

    Public Const PARXCH_MODELNAME = "PARxCH"

    'Driver names
    Public Const PARXCH_0 = "SrParXch0"
    Public Const PARXCH_1 = "SrParXch1" ' the 0378 parport, was SrParXch01, later changed to 1
    Public Const PARXCH_2 = "SrParXch2" ' the 0278 parport, not used yet
    Public Const PARXCH_IRQ_7 = 7
    Public Const PARXCH_IRQ_5 = 5
    Public Const PARXCH_IRQ_17 = 17
    Public Const PARXCH_0x378 = "SrParXch378"
    ''' <summary>
    ''' Each port name pairs with an IRQ: 0x378 with 7 and 0x278 with 5. Change a pair together.
    ''' </summary>
    Public Const PARXCH_IRQ_0x378 = PARXCH_IRQ_7
    Public Const PARXCH_0x278 = "SrParXch278"
    Public Const PARXCH_IRQ_0x278 = PARXCH_IRQ_5

    'Constants for /PortMode argument (0 to PARXCH_MODES)
    Public Const PARXCH_PORT_MODE_UNKNOWN = -1 'detect mode automatically
    Public Const PARXCH_PORT_MODE_BPP = 0  ' BPP only
    Public Const PARXCH_PORT_MODE_EPP = 1  ' EPP mode, BPP for reset
    Public Const PARXCH_PORT_MODE_ECP_BPP = 2  ' ECP, but without EPP
    Public Const PARXCH_PORT_MODE_ECP_EPP = 3  ' ECP+EPP mode w/fifo

    ' sample rate constants
    Public Const PARXCH_SPS_MIN = 1.0E-05F
    ''' <summary>
    ''' These are Single constants (F suffix). Passed to a Double Sps parameter they widen, so
    ''' SPS_MIN arrives as the Single nearest to 1e-5 rather than exactly 1e-5. 15625 and 100 are
    ''' exact in both types.
    ''' </summary>
    Public Const PARXCH_SPS_MAX = 15625.0F
    Public Const PARXCH_SPS_DEFAULT = 100.0F

    'Error codes returned by XchGetError(SrError)
    Public Const PARXCH_ERROR_NONE = 0
    Public Const PARXCH_ERROR_PORT_ADDRESS = 1
    Public Const PARXCH_ERROR_PORT_MODE = 2
    Public Const PARXCH_ERROR_DATA_FORMAT = 3
    Public Const PARXCH_ERROR_CAL_MODE = 4
    Public Const PARXCH_ERROR_GAIN = 5
    Public Const PARXCH_ERROR_TURBO = 6
    Public Const PARXCH_ERROR_GAIN_TURBO_PRODUCT = 7
    Public Const PARXCH_ERROR_DECIMATION = 8
    Public Const PARXCH_ERROR_DRIVER_NOT_OPEN = 9
    Public Const PARXCH_ERROR_DRIVER_REQUEST_FAILED = 10
    Public Const PARXCH_ERROR_VOLTAGE_BAD_ON = 11  ' not implem on PAR's 
    Public Const PARXCH_ERROR_VOLTAGE_BAD_OFF = 12  ' not implem on PAR's 
    Public Const PARXCH_ERROR_NOT_UNLOCKED = 13
    Public Const PARXCH_ERROR_ADS1210_CR_READBACK = 14
    Public Const PARXCH_ERROR_FIFO_SANITY = 15
    Public Const PARXCH_ERROR_OVERFLOW = 16  ' not implem on PAR's
    Public Const PARXCH_ERROR_KEYPRESS = 17  ' keypress back during gps search
    Public Const PARXCH_ERROR_GPS_NOT_AVAILABLE = 18  ' read gps time from io-100
    Public Const PARXCH_ERROR_GPS_NOT_ATTACHED = 19  ' read gps time from io-100
    Public Const PARXCH_ERROR_GPS_VERSION_MISMATCH = 20
    Public Const PARXCH_ERROR_DIGITAL_NOT_AVAILABLE = 21  ' Digital lines not available
    Public Const PARXCH_ERROR_ATOD_UNKNOWN = 22  ' External atod board other then PAR has digital input too

    ''' <summary>
    ''' One past the last code (ATOD_UNKNOWN, 22). In the array declaration below it is the upper
    ''' bound, so the message table holds indexes 0 to 23 and has one spare slot. A new error code
    ''' has to move this, get its own message constant and be added to ParXchInitErrorMsg.
    ''' </summary>
    Public Const PARXCH_ERROR_MAX = PARXCH_ERROR_ATOD_UNKNOWN + 1

    ' Error messages
    Public Const PARXCH_ERROR_MSG_NONE = "NONE"  ' no error
    Public Const PARXCH_ERROR_MSG_PORT_ADDRESS = "PORT ADDRESS"
    Public Const PARXCH_ERROR_MSG_PORT_MODE = "PORT MODE"
    Public Const PARXCH_ERROR_MSG_DATA_FORMAT = "DATA FORMAT"
    Public Const PARXCH_ERROR_MSG_CAL_MODE = "CALIBRATION" 'exceeds max volt for channel
    Public Const PARXCH_ERROR_MSG_GAIN = "GAIN" ' not 1,2,4,8,16
    Public Const PARXCH_ERROR_MSG_TURBO = "TURBO"  'not 1,2,4,8,16
    Public Const PARXCH_ERROR_MSG_GAIN_TURBO_PRODUCT = "GAIN*TURBO"
    Public Const PARXCH_ERROR_MSG_DECIMATION = "DECIMATION" 'out of range 
    Public Const PARXCH_ERROR_MSG_DRIVER_NOT_OPEN = "DEVICE DRIVER"
    Public Const PARXCH_ERROR_MSG_DRIVER_REQUEST_FAILED = "DRIVER REQUEST"
    'these two are not implemented
    Public Const PARXCH_ERROR_MSG_VOLTAGE_BAD_ON = "VOLTAGE STILL ON"
    Public Const PARXCH_ERROR_MSG_VOLTAGE_BAD_OFF = "VOLTAGE BAD/OFF"
    Public Const PARXCH_ERROR_MSG_NOT_UNLOCKED = "NO RESPONSE"
    Public Const PARXCH_ERROR_MSG_ADS1210_CR_READBACK = "A/D READBACK"
    Public Const PARXCH_ERROR_MSG_FIFO_SANITY = "FIFO SANITY"
    Public Const PARXCH_ERROR_MSG_OVERFLOW = "OVERFLOW"
    Public Const PARXCH_ERROR_MSG_KEYPRESS = "KEYPRESS"
    Public Const PARXCH_ERROR_MSG_GPS_NOT_AVAILABLE = "PARGPS NOT AVAILABLE"
    Public Const PARXCH_ERROR_MSG_GPS_NOT_ATTACHED = "PARGPS AREA NOT ATTACHED"
    Public Const PARXCH_ERROR_MSG_GPS_VERSION_MISMATCH = "PARGPS VERSION MISMATCH"
    Public Const PARXCH_ERROR_MSG_DIGITAL_NOT_AVAILABLE = "DIGITAL NOT AVAILABLE"

    Public Const PARXCH_ERROR_MSG_ATOD_UNKNOWN = "ATOD NOT PAR1CH,4CH,8CH"


    ''' <summary>
    ''' Typed As String so that Nothing can go into the string table as its last entry.
    ''' </summary>
    Public Const PARXCH_ERROR_MSG_MAX As String = Nothing


    ' For use by CreateMulti() to indicate empty array location
    Public Const PARXCH_BAD_DEVHANDLE = -1

    ' data format types for parxch arrays
    Public Const PARXCH_DF_SIGNED = 0
    Public Const PARXCH_DF_OFFSET = 1

    ' pseudo-order calibration types and wheel definitions
    Public Const PARXCH_CAL_NORMAL = 0
    Public Const PARXCH_CAL_SELF = 1
    Public Const PARXCH_CAL_SYSTEM_OFFSET = 2
    Public Const PARXCH_CAL_SYSTEM_FS = 3
    Public Const PARXCH_CAL_PSEUDO = 4
    Public Const PARXCH_CAL_BACKGROUND = 5
    Public Const PARXCH_CAL_MIN = PARXCH_CAL_NORMAL
    Public Const PARXCH_CAL_MAX = PARXCH_CAL_BACKGROUND

    ' values for Gain and Turbo
    Public Const PARXCH_GAIN_1 = 0
    ''' <summary>
    ''' These are base-2 logarithms of the factor, not the factor itself. GAIN_2 is 1 and GAIN_16 is
    ''' 4, because 2^4 = 16. The GainLog and TurboLog parameters take these values.
    ''' </summary>
    Public Const PARXCH_GAIN_2 = 1
    Public Const PARXCH_GAIN_4 = 2
    Public Const PARXCH_GAIN_8 = 3
    Public Const PARXCH_GAIN_16 = 4
    Public Const PARXCH_GAIN_MIN = PARXCH_GAIN_1
    Public Const PARXCH_GAIN_MAX = PARXCH_GAIN_16

    Public Const PARXCH_TURBO_1 = 0
    Public Const PARXCH_TURBO_2 = 1
    Public Const PARXCH_TURBO_4 = 2
    Public Const PARXCH_TURBO_8 = 3
    Public Const PARXCH_TURBO_16 = 4
    Public Const PARXCH_TURBO_MIN = PARXCH_TURBO_1
    Public Const PARXCH_TURBO_MAX = PARXCH_TURBO_16

    ''' <summary>
    ''' The combined gain-turbo limits reuse the gain range 0 to 4, which means factors 1 to 16.
    ''' </summary>
    Public Const PARXCH_GAINTURBO_MIN = PARXCH_GAIN_MIN
    Public Const PARXCH_GAINTURBO_MAX = PARXCH_GAIN_MAX

    ' sampling constants; the decimation range reflects the 20-to-8000 range
    ' of the TDE, but 20 was chosen empirically due to tiny timing errors.
    ' 50 is chosen to allow integral decimation values for all 2^n rates.
    Public Const PARXCH_DECIMATION_MIN = 19
    Public Const PARXCH_DECIMATION_100Hz_T1 = 194
    Public Const PARXCH_DECIMATION_100Hz_T16 = 3124
    Public Const PARXCH_DECIMATION_50Hz_T1 = 390
    Public Const PARXCH_DECIMATION_50Hz_T16 = 6249
    Public Const PARXCH_DECIMATION_MAX = 8000
    Public Const PARXCH_EXTRADECIMATION_MIN = 1
    Public Const PARXCH_UNUSED = -1

    'Player requesting type
    Public Const PARXCH_REQUEST_ANALOG = 0
    Public Const PARXCH_REQUEST_GPS = 1
    Public Const PARXCH_REQUEST_DIGITAL = 2
    Public Const PARXCH_REQUEST_COUNTER = 4
    ''' <summary>
    ''' Bit flags for RequestedData: GPS 1 + DIGITAL 2 + COUNTER 4 = 7. ANALOG is 0 and adds no bit,
    ''' so analog data is part of every request.
    ''' </summary>
    Public Const PARXCH_REQUEST_ALL = 7

    ' Parxch.C function declarations used internally by PARXCH.C.
    ' The corresponding functions are instantiated and used by PARxCH.DLL
    ' and are defined in/documented in PARxCH.H as well as in this document.

    ' general parxch functions
    Public Declare Function ParXchGetRev Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchGetRev@4" (ByRef Rev As Integer) As Integer
    ''' <summary>
    ''' Declare marshals String parameters as ANSI by default, so DriverName reaches the driver as a
    ''' narrow string. The DLL is bound by absolute path. If it is not there, the failure shows up
    ''' at the first call, not at startup.
    ''' </summary>
    Public Declare Function ParXchGetDefaultModel Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchGetDefaultModel@4" (ByVal DriverName As String) As Integer

    ' functions intended to be accessed only by the driver and
    ' interrupt-mode-based direct commands
    Public Declare Function Par8chOpen Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_Par8chOpen@28" (ByVal DriverName As String, ByVal PortMode As Integer, ByVal Sps As Double, ByRef ActualSps As Double, ByRef SrError As Integer) As Integer
    Public Declare Function Par4chOpen Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_Par4chOpen@28" (ByVal DriverName As String, ByVal PortMode As Integer, ByVal Sps As Double, ByRef ActualSps As Double, ByRef SrError As Integer) As Integer
    Public Declare Function Par1chOpen Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_Par1chOpen@28" (ByVal DriverName As String, ByVal PortMode As Integer, ByVal Sps As Double, ByRef ActualSps As Double, ByRef SrError As Integer) As Integer

    ' initialization for acquisition; does not involve sample-rate; as a
    ' side effeect, calibration is unlocked.
    Public Declare Function ParXchOpen Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchOpen@32" (ByVal DriverName As String, _
    ByVal XchModel As Integer, _
    ByVal PortMode As Integer, _
    ByVal Sps As Double, _
    ByRef ActualSps As Double, _
    ByRef SrError As Integer) As Integer
    Public Declare Function ParXchClose Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchClose@4" (ByVal ParXchHandle As Integer) As Integer

    ' control of acquisition; tristates interrupts when PARXCH_NO_INTERRUPTS
    Public Declare Sub ParXchStart Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchStart@4" (ByVal ParXchHandle As Integer)
    Public Declare Sub ParXchStop Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchStop@4" (ByVal ParXchHandle As Integer)

    ' return <> 0 if samples are available
    Public Declare Function ParXchReady Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchReady@4" (ByVal ParXchHandle As Integer) As Integer
    Public Declare Function ParXchOverflow Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchOverflow@4" (ByVal ParXchHandle As Integer) As Integer

    ' return an error <> PARxCH_ERROR_NONE only if all fifos return values
    ' compliant with parxch assumptions that all channels are synchronized
    Public Declare Function ParXchReadData Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchReadData@16" (ByVal ParXchHandle As Integer, _
    ByRef Values As Integer, _
    ByVal Nvalues As Integer, _
    ByRef SrError As Integer) As Integer
    ''' <summary>
    ''' As with ParXchReadData, Values is one Integer passed by reference. Nvalues has to match the
    ''' storage the caller supplies behind it.
    ''' </summary>
    Public Declare Function ParXchReadDataWithDigital Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchReadDataWithDigital@16" (ByVal ParXchHandle As Integer, _
    ByRef Values As Integer, _
    ByVal Nvalues As Integer, _
    ByRef SrError As Integer) As Integer
    Public Declare Function ParXchReadDataWithGpsMark Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchReadDataWithGpsMark@16" (ByVal ParXchHandle As Integer, _
    ByRef Values As Integer, _
    ByVal Nvalues As Integer, _
    ByRef SrError As Integer) As Integer
    Public Declare Function ParXchReadDataAll Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchReadDataAll@16" (ByVal ParXchHandle As Integer, _
    ByRef Values As Integer, _
    ByVal Nvalues As Integer, _
    ByRef SrError As Integer) As Integer


    ' developers only
    Public Declare Function ParXchAttachGps Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchAttachGps@12" (ByVal ParXchHandle As Integer, _
    ByVal GpsHandle As Integer, _
    ByRef SrError As Integer) As Integer
    Public Declare Function ParXchReleaseGps Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchReleaseGps@4" (ByVal ParXchHandle As Integer) As Integer

    ' userio and led functions
    Public Declare Sub ParXchUserIoRd Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchUserIoRd@8" (ByVal ParXchHandle As Integer, _
    ByRef Value As Integer)
    Public Declare Sub ParXchUserIoWr Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchUserIoWr@8" (ByVal ParXchHandle As Integer, _
    ByVal Value As Integer)
    Public Declare Sub ParXchUserLed Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchUserLed@8" (ByVal ParXchHandle As Integer, _
    ByVal State As Integer)

    ' developers only
    ' open function with requested parameters
    Public Declare Function ParXchFullOpen Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchFullOpen@44" (ByVal DriverName As String, _
    ByVal ParXchId As Integer, _
    ByVal PortMode As Integer, _
    ByVal Df As Integer, _
    ByVal GainLog As Integer, _
    ByVal TurboLog As Integer, _
    ByVal Decimation As Integer, _
    ByVal ExtraDecimation As Integer, _
    ByVal Unused As Integer, _
    ByRef ADS1210_CrValue As Integer, _
    ByRef SrError As Integer) As Integer

    ' return well ordered values from parxch-specific channel-arrayed fifo
    Public Declare Function ParXchFullReadData Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchFullReadData@20" (ByVal ParXchHandle As Integer, _
    ByRef Values As Integer, _
    ByVal Nvalues As Integer, _
    ByVal RequestedData As Integer, _
    ByRef SrError As Integer) As Integer

    ' sample rate conversion utility; returns actual sps; invalid tde returned as 0
    ' returns decimation and extra-decimation values to achieve sps; legal
    ' gains range from PARXCH_GAIN_MIN to PARXCH_GAIN_MAX; since different gains
    ' can require different calibration wheel positions, this return value
    ' is of interest to the caller.
    Public Declare Function ParXchSpsGainToTde Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchSpsGainToTde@24" (ByVal Sps As Double, _
    ByVal GainLog As Integer, _
    ByRef TurboLog As Integer, _
    ByRef Decimation As Integer, _
    ByRef ExtraDecimation As Integer) As Integer
    ''' <summary>
    ''' The number after @ is the stdcall argument size in bytes. Here five 4-byte arguments, with
    ''' Sps passed as a pointer, give 20. ParXchSpsGainToTde is 24 because its Sps is a Double
    ''' passed by value (8 + 4 x 4). Changing a parameter's type or passing mode changes that count,
    ''' and the alias must follow.
    ''' </summary>
    Public Declare Function ParXchTdeToSpsGain Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchTdeToSpsGain@20" (ByVal TurboLog As Integer, _
    ByVal Decimation As Integer, _
    ByVal ExtraDecimation As Integer, _
    ByRef Sps As Double, _
    ByRef GainLog As Integer) As Integer
    ' these functions manage the dready interrupt-in-progress flag so
    ' users do not have to worry about it, but to use them, users must
    ' understand intimately the semantics of this device's dready interrupt
    Public Declare Sub ParXchInterruptEnable Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchInterruptEnable@4" (ByVal ParXchHandle As Integer)
    Public Declare Sub ParXchInterruptDisable Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchInterruptDisable@4" (ByVal ParXchHandle As Integer)
    Public Declare Sub ParXchArmDreadyInterrupt Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchArmDreadyInterrupt@4" (ByVal ParXchHandle As Integer)

    Public Declare Function ParXchVoltageGood Lib "C:\SR\PARXCH\LIB\PARXCH.DLL" Alias "_ParXchVoltageGood@4" (ByVal ParXchHandle As Integer) As Integer
    ' error handling function
    ' SOme annoying restrictions on declarations in VB, set up in Main at startup
    Public PARXCH_ERROR_MSG(PARXCH_ERROR_MAX) As String

    ''' <summary>
    ''' Fills the message table by error code. Every slot stays Nothing until this runs, so it has
    ''' to be called before any code is turned into text. Codes 0 to 22 are contiguous, so each code
    ''' constant indexes its own slot with no gaps.
    ''' </summary>
    Public Sub ParXchInitErrorMsg()

        PARXCH_ERROR_MSG(PARXCH_ERROR_NONE) = PARXCH_ERROR_MSG_NONE
        PARXCH_ERROR_MSG(PARXCH_ERROR_PORT_ADDRESS) = PARXCH_ERROR_MSG_PORT_ADDRESS
        PARXCH_ERROR_MSG(PARXCH_ERROR_PORT_MODE) = PARXCH_ERROR_MSG_PORT_MODE
        PARXCH_ERROR_MSG(PARXCH_ERROR_DATA_FORMAT) = PARXCH_ERROR_MSG_DATA_FORMAT
        PARXCH_ERROR_MSG(PARXCH_ERROR_CAL_MODE) = PARXCH_ERROR_MSG_CAL_MODE
        PARXCH_ERROR_MSG(PARXCH_ERROR_GAIN) = PARXCH_ERROR_MSG_GAIN
        PARXCH_ERROR_MSG(PARXCH_ERROR_TURBO) = PARXCH_ERROR_MSG_TURBO
        PARXCH_ERROR_MSG(PARXCH_ERROR_GAIN_TURBO_PRODUCT) = PARXCH_ERROR_MSG_GAIN_TURBO_PRODUCT
        PARXCH_ERROR_MSG(PARXCH_ERROR_DECIMATION) = PARXCH_ERROR_MSG_DECIMATION
        PARXCH_ERROR_MSG(PARXCH_ERROR_DRIVER_NOT_OPEN) = PARXCH_ERROR_MSG_DRIVER_NOT_OPEN
        PARXCH_ERROR_MSG(PARXCH_ERROR_DRIVER_REQUEST_FAILED) = PARXCH_ERROR_MSG_DRIVER_REQUEST_FAILED
        PARXCH_ERROR_MSG(PARXCH_ERROR_VOLTAGE_BAD_ON) = PARXCH_ERROR_MSG_VOLTAGE_BAD_ON
        PARXCH_ERROR_MSG(PARXCH_ERROR_VOLTAGE_BAD_OFF) = PARXCH_ERROR_MSG_VOLTAGE_BAD_OFF
        PARXCH_ERROR_MSG(PARXCH_ERROR_NOT_UNLOCKED) = PARXCH_ERROR_MSG_NOT_UNLOCKED
        PARXCH_ERROR_MSG(PARXCH_ERROR_ADS1210_CR_READBACK) = PARXCH_ERROR_MSG_ADS1210_CR_READBACK
        PARXCH_ERROR_MSG(PARXCH_ERROR_FIFO_SANITY) = PARXCH_ERROR_MSG_FIFO_SANITY
        PARXCH_ERROR_MSG(PARXCH_ERROR_OVERFLOW) = PARXCH_ERROR_MSG_OVERFLOW

        PARXCH_ERROR_MSG(PARXCH_ERROR_KEYPRESS) = PARXCH_ERROR_MSG_KEYPRESS

        PARXCH_ERROR_MSG(PARXCH_ERROR_GPS_NOT_AVAILABLE) = PARXCH_ERROR_MSG_GPS_NOT_AVAILABLE
        PARXCH_ERROR_MSG(PARXCH_ERROR_GPS_NOT_ATTACHED) = PARXCH_ERROR_MSG_GPS_NOT_ATTACHED
        PARXCH_ERROR_MSG(PARXCH_ERROR_GPS_VERSION_MISMATCH) = PARXCH_ERROR_MSG_GPS_VERSION_MISMATCH
        PARXCH_ERROR_MSG(PARXCH_ERROR_DIGITAL_NOT_AVAILABLE) = PARXCH_ERROR_MSG_DIGITAL_NOT_AVAILABLE

        PARXCH_ERROR_MSG(PARXCH_ERROR_ATOD_UNKNOWN) = PARXCH_ERROR_MSG_ATOD_UNKNOWN

        ' The spare slot gets Nothing, so looking up PARXCH_ERROR_MAX yields Nothing rather than
        ' text. Callers formatting a message must allow for that.
        PARXCH_ERROR_MSG(PARXCH_ERROR_MAX) = PARXCH_ERROR_MSG_MAX

    End Sub


End Module
