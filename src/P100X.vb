Imports System.Runtime.InteropServices
Imports System.Threading
Imports My

''' <summary>
''' All imports use the DllImport defaults, so P100X.dll is loaded on the first call and called with
''' the stdcall convention. Short is 16-bit and Integer and Int32 are 32-bit, so each declared size
''' must match the driver's parameter exactly. Array arguments are declared ByRef on a single
''' element. Pass the first element of an array at least as long as the count argument, as with
''' fAdVa and wNum in P100X_AdMultiPollingF. P100X_IntInstall takes the event handle variable by
''' reference, and the Kernel32 calls in Module1 create, wait on and close that event.
''' </summary>
Module P100x

#Region "Function Return Code"

    ''' <summary>
    ''' These values must stay equal to the codes the driver returns, and 0 is the success value.
    ''' Most calls return Short, which widens to Int32 when compared with these constants.
    ''' </summary>
    Public Const P100X_NoError As Int32 = 0     'No error
    Public Const P100X_DriverHandleError As Int32 = 1   'driver handle error
    Public Const P100X_DriverCallError As Int32 = 2 'driver call error
    Public Const P100X_AdControllerError As Int32 = 3   'board function initial error
    Public Const P100X_ConfigCodeError As Int32 = 4 'board config problem (eg. Irq number)
    Public Const P100X_DriverNoOpen As Int32 = 5    'driver can't open
    Public Const P100X_AdPollingTimeOut As Int32 = 6    'AD polling over time error
    Public Const P100X_FindBoardError As Int32 = 7  'cannot find any P100X board
    Public Const P100X_AdChannelError As Int32 = 8  'invailde channel number
    Public Const P100X_DaChannelError As Int32 = 9
    Public Const P100X_InvalidateDelay As Int32 = 10    'Invalidate delay value (eg. Negative )
    Public Const P100X_DelayTimeOut As Int32 = 11   'delay over time error
    Public Const P100X_InvalidateData As Int32 = 12 'receive data nonconformity error
    Public Const P100X_TimeoutError As Int32 = 13   'time over error
    Public Const P100X_ExceedBoardNumber As Int32 = 14  'Exceed(over) the board number
    Public Const P100X_NotFoundBoard As Int32 = 15  'cannot find the board
    Public Const P100X_OpenError As Int32 = 16  'cannot open the board
    Public Const P100X_FindTwoBoardError As Int32 = 17  'cannot find two board
    Public Const P100X_GetIntCountError As Int32 = 18   'read counter error
    Public Const P100X_InstallIrqError As Int32 = 19    'Events error
    Public Const P100X_AllocateMemoryError As Int32 = 20    'cannot allocate memory
    Public Const P100X_RemoveIrqError As Int32 = 21 'cannot remove irq
    Public Const P100X_ClearIntCountError As Int32 = 22 'clear counter error
    Public Const P100X_BoardNotFound As Int32 = 23  'board not found error
    Public Const P100X_InstallEventError As Int32 = 24  'cannot install event
    Public Const P100X_GetDataFromDriverFailed As Int32 = 25    'read data failed from driver

#End Region

#Region "Returns the value of two short variables are added"

    ''' <summary>
    ''' Both operands and the result are 16-bit signed, so a result outside -32768..32767 cannot be
    ''' represented.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_ShortSub")> Public Function P100X_ShortSub(ByVal a As Short, ByVal b As Short) As Short
    End Function

#End Region

#Region "Returns the value of two float  variables are added"

    <DllImport("P100X.dll", EntryPoint:="P100X_FloatSub")> Public Function P100X_FloatSub(ByVal a As Single, ByVal b As Single) As Single
    End Function

#End Region

#Region "Get p100x.dll version"

    ''' <summary>
    ''' The version comes back directly as the return value.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_GetDllVersion")> Public Function P100X_GetDllVersion() As Short
    End Function

#End Region

#Region "Inital the p100x driver"

    ''' <summary>
    ''' wTotalBoards is passed by reference so the driver can write the number of boards back into
    ''' the caller's variable.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_DriverInit")> Public Function P100X_DriverInit(ByRef wTotalBoards As Short) As Short
    End Function

#End Region

#Region "Add events to the board and Remove irq.."

    <DllImport("P100X.dll", EntryPoint:="P100X_DriverClose")> Public Sub P100X_DriverClose()
    End Sub

#End Region

#Region "Get Driver Version"

    ''' <summary>
    ''' Unlike P100X_GetDllVersion, the version comes back through the ByRef argument, and the
    ''' return value is separate from it.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_GetDriverVersion")> Public Function P100X_GetDriverVersion(ByRef wDriverVersion As Short) As Short
    End Function

#End Region

#Region "Get INT number"

    ''' <summary>
    ''' The IRQ number is written into IrqNo, so pass a variable, not a constant.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_GetIrqNo")> Public Function P100X_GetIrqNo(ByRef IrqNo As Short) As Short
    End Function

#End Region

#Region "Get board address space"

    ''' <summary>
    ''' Each of the three addresses is returned through its own ByRef Short, so each one fits in 16
    ''' bits.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_GetConfigAddressSpace")> Public Function P100X_GetConfigAddressSpace(ByVal wBoardNo As Short, ByRef wAddrTimer As Short, ByRef wAddrDio As Short, ByRef wAddrAd As Short) As Short
    End Function

#End Region

#Region "Active the board"

    ''' <summary>
    ''' Most calls below take no board number, so the board they reach depends on the one selected
    ''' here. P100X_WhichBoardActive reports that board.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_ActiveBoard")> Public Function P100X_ActiveBoard(ByVal wBoardNo As Short) As Short
    End Function

#End Region

#Region "Returns the active board number"

    <DllImport("P100X.dll", EntryPoint:="P100X_WhichBoardActive")> Public Function P100X_WhichBoardActive() As Short
    End Function

#End Region

#Region "Set the 1/O timer"

    <DllImport("P100X.dll", EntryPoint:="P100X_SetupTimer")> Public Sub P100X_SetupTimer(ByVal wChannel As Short, ByVal wCoef As Short)
    End Sub

#End Region

#Region "Set the delay tick"

    <DllImport("P100X.dll", EntryPoint:="P100X_DelayTick")> Public Function P100X_DelayTick(ByVal wDownCount As Short) As Short
    End Function

#End Region

#Region "Update digital output"

    ''' <summary>
    ''' The output word goes by value as 32 bits. P100X_DigitIn returns its word through a ByRef
    ''' Int32 instead.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_DigitOut")> Public Sub P100X_DigitOut(ByVal wOutData As Int32)
    End Sub

#End Region

#Region "Update digital input"

    <DllImport("P100X.dll", EntryPoint:="P100X_DigitIn")> Public Sub P100X_DigitIn(ByRef wDIData As Int32)
    End Sub

#End Region

#Region "Enable channel gain scan function of the board"

    <DllImport("P100X.dll", EntryPoint:="P100X_ChScanEnable")> Public Function P100X_ChScanEnable() As Short
    End Function

#End Region

#Region "Disable channel config scan function of the board"

    <DllImport("P100X.dll", EntryPoint:="P100X_ChScanDisable")> Public Function P100X_ChScanDisable() As Short
    End Function

#End Region

#Region "Set a channel config for a channel"

    ''' <summary>
    ''' wConfig takes the channel config codes from the range tables below, binary 0000 to 0111 (0
    ''' to 7). Config 0 spans -5 to +5 V at 0.0001526 V per step, which is 10 V / 65536. Config 1
    ''' has the same span at 0.0003052 V, which is 10 V / 32768.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_SetChConfig")> Public Function P100X_SetChConfig(ByVal wAdChannel As Short, ByVal wConfig As Short) As Short
    End Function

#End Region

#Region "Set the channels & config"

    ''' <summary>
    ''' wChannel and wConfig are ByRef. Pass the first elements of two arrays that each hold at
    ''' least wChNum entries, with channel and config paired by index.
    ''' </summary>
    <DllImport("P100X.dll", EntryPoint:="P100X_SetChannelScan")> Public Function P100X_SetChannelScan(ByRef wChannel As Short, ByRef wConfig As Short, ByVal wChNum As Short) As Short
    End Function

#End Region

#Region "Polling Mode- Single Value Acquisition function, output 16 bit signed data output."

    'Channel Config   Output Voltage Range(V)   Typical Resolution(Lsb)
    '0000             -5~+5                     0.0001526 (0.153 mV)
    '0001             -5~+5                     0.0003052 (0.305 mV)

    '0010             -2.5~+2.5                 0.0001526(0.153mV)
    '0011             -2.5~+2.5                 0.0003052 (0.305 mV)

    '0100             -1.25~+1.25               0.00003815 (0.038 mV)
    '0101             -1.25~+1.25               0.00007629 (0.076 mV)

    '0110             -0.625~+0.625             0.00001907 (0.019 mV)
    '0111             -0.625~+0.625             0.00003815 (0.038 mV)

    <DllImport("P100X.dll", EntryPoint:="P100X_AdPollingH")> Public Function P100X_AdPollingH(ByRef wAdVal As Short) As Short
    End Function

#End Region

#Region "Polling Mode- Single Value Acquisition function, output 16 bit signed data output and converted to floating point number"
    '----------------------------------------------------------------------------------
    'Return Value

    '(a) No error: The A/D reading value valled between -5V~+5V (Channel Config 0000B,0001B).
    '(b) error: P100X_AdControllerError, P100X_DriverNoOpen, P100X_DriverCallError, P100X_AdPollingTimeOut.
    '-------------------------------------------------------------------------

    '(a) No error:

    'Channel Config   Output Voltage Range(V)   Typical Resolution(Lsb)
    '0000             -5~+5                     0.0001526 (0.153 mV)
    '0001             -5~+5                     0.0003052 (0.305 mV)

    '0010             -2.5~+2.5                 0.0001526(0.153mV)
    '0011             -2.5~+2.5                 0.0003052 (0.305 mV)

    '0100             -1.25~+1.25               0.00003815 (0.038 mV)
    '0101             -1.25~+1.25               0.00007629 (0.076 mV)

    '0110             -0.625~+0.625             0.00001907 (0.019 mV)
    '0111             -0.625~+0.625             0.00003815 (0.038 mV)
    '-------------------------------------------------------------------------

    <DllImport("P100X.dll", EntryPoint:="P100X_AdPollingF")> Public Function P100X_AdPollingF(ByRef fAdVal As Single) As Single
    End Function

#End Region

#Region "Polling Mode- 16 bit signed data output and converted to floating point number in a periodic way."

    '--------------------------------------------------------------------------
    'Return Value
    '    (a) No error:
    '        The applied A/D values are stored in fAdVal []. The values are signed 16 bit
    '        converted to +-5V float data.
    '        => fAdVal[]= -5V ~ 5V.
    '    (b) Error:
    '        return type      | error code                                     | meaning
    '        ------------------------------------------------------------------------------------------
    '        short            | P100X_AdChannelError                           |  there is no board option for this channel
    '        short            | P100X_InvalidateDelay                          |  invalidate delay value (eg. Negative )
    '        short            | P100X_InvalidateData                           |  receive data nonconformity error
    '        short            | P100X_ConfigCodeError                          |  board config problem
    '        short            | P100X_DriverCallError                          |  driver call error
    '--------------------------------------------------------------------------

    <DllImport("P100X.dll", EntryPoint:="P100X_AdMultiPollingF")> Public Function P100X_AdMultiPollingF(ByRef fAdVa As Single, ByVal wNum As Short) As Short
    End Function

#End Region

#Region "Polling Mode- 16 bit signed data output and converted to floating point number in a periodic way and sampling frequency can be set."

    '--------------------------------------------------------------------------
    '  Return Value:
    '    (a) 0:             No error
    '    (b) No-0 values:   An error code.
    '        All possible error codes are defined in the section below.

    '        error code                | error code value | meaning
    '        ------------------------------------------------------------------------------------------
    '        P100X_TimeoutError        |    13            |  time over error
    '        P100X_AdChannelError      |    8             |  there is no board option for this channel
    '        P100X_DriverNoOpen        |    5             |  driver can't open
    '        P100X_DriverCallError     |    2             |  applied to diver call error
    '----------------------------------------------------------------------------

    <DllImport("P100X.dll", EntryPoint:="P100X_AdMultiPacerF")> Public Function P100X_AdMultiPacerF(ByRef fAdVal As Single, ByVal wNum As Short, ByVal wSamplingDiv As Short) As Int32
    End Function

#End Region

#Region "Install the event "

    '----------------------------------------------------------------------------
    'Return Value:
    '   (a) No error:    P100X_NoError           || Successful
    '   (b) error:       P100X_InstallEventError || An error occurred while installing the INT.

    <DllImport("P100X.dll", EntryPoint:="P100X_IntInstall")> Public Function P100X_IntInstall(ByRef hEvent As Integer, ByVal dwCount As Int32) As Short
    End Function

#End Region

#Region "Interrupt Mode-Start a acquisition for the selected channel."

    '----------------------------------------------------------------------------
    '  Return Value:
    '    (a) No error:      P100X_NoError          || Successful
    '    (b) error:       P100X_AdChannelError   || An error occurred while filling the block of memory.

    <DllImport("P100X.dll", EntryPoint:="P100X_IntStart")> Public Function P100X_IntStart(ByVal Ch As Short, ByVal Gain As Short, ByVal wFreqDiv As Short) As Short
    End Function

#End Region

#Region "Interrupt Mode-Start a acquisition with an extern trigger."

    '----------------------------------------------------------------------------
    'Return Value:
    '    (a) No error:      P100X_NoError          || Successful
    '    (b) error:       P100X_AdChannelError   || An error occurred while filling the block of memory.
    '    (c) error:       P100X_InstallEventError  || An error occurred while installing the interrupt events.
    <DllImport("P100X.dll", EntryPoint:="P100X_IntStartExTrigger")> Public Function P100X_IntStartExTrigger(ByVal Ch As Short, ByVal Gain As Short) As Short
    End Function

#End Region

#Region "Interrupt Mode-Read a specify data point from the data buffer."

    '----------------------------------------------------------------------------
    'Return Value:
    '    (a) No error:        P100X_NoError            || Successful
    '    (b) Error:           P100X_TimeoutError       || time over error
    '      The Int Event Recount FALSE..
    '-------------------------------------------------------------------------

    <DllImport("P100X.dll", EntryPoint:="P100X_IntGetBufferH")> Public Function P100X_IntGetBufferH(ByVal dwNum As Int32, ByRef wBuf As Short) As Short
    End Function

#End Region

#Region "Interrupt Mode-Read a specify data point from the data buffer, convert to Float Mode."

    ' Return Value:
    '    (a) No error:        P100X_NoError            || Successful
    '    (b) Error:           P100X_TimeoutError       || time over error
    '      The Int Event Recount FALSE..
    '-------------------------------------------------------------------------

    <DllImport("P100X.dll", EntryPoint:="P100X_IntGetBufferF")> Public Function P100X_IntGetBufferF(ByVal dwNum As Int32, ByRef fAdVal As Single) As Short
    End Function

#End Region

#Region "Interrupt Mode-Read the data arrival counts"

    '----------------------------------------------------------------------------
    '  Return Value:
    '    (a) No error:        P100X_NoError              || Successful
    '    (b) Error:           P100X_GetIntCountError     || read data count error
    '-------------------------------------------------------------------------

    <DllImport("P100X.dll", EntryPoint:="P100X_IntGetCount")> Public Function P100X_IntGetCount(ByRef dwVal As Int32) As Short
    End Function

#End Region

#Region "Interrupt Mode-Stop the card function"

    '----------------------------------------------------------------------------
    '  Return Value:
    '    (a) No error:        P100X_NoError              || Successful
    '    (b) Error:           P100X_InstallEventError   || An error occurred while Clearing an I/O Driver irq counter
    <DllImport("P100X.dll", EntryPoint:="P100X_IntStop")> Public Function P100X_IntStop() As Short
    End Function

#End Region

#Region "Interrupt Mode- Remove interrupt installation"

    '----------------------------------------------------------------------------
    '  Return Value:
    '    (a) No error:    P100X_NoError           || Successful

    '    (b) Error:       P100X_ClearIntCountError || An error occurred while Clearing an I/O Driver irq counter.
    '                     or board not found.
    <DllImport("P100X.dll", EntryPoint:="P100X_IntRemove")> Public Function P100X_IntRemove() As Short
    End Function

#End Region


End Module
