/*
 * Drives a USB device through the ftd2xx driver using a small framed request and reply protocol. A
 * caller finds devices with FindDevices, opens one with OpenDevices to get an integer handle,
 * passes that handle to the device methods, and releases it with CloseDevice. Every command goes
 * through Write, which drains stale queue bytes, sends a six-byte frame and waits for a one-byte
 * acknowledgement. Queries then use Read to fetch a fixed-length reply whose last byte is an XOR
 * checksum. Failures come back through a ref Error code and pass through WriteToLog, which also
 * sets ErrorInfo and ErrorNum, the only state kept between calls.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Runtime.InteropServices;
using System.IO;

namespace DCMlib_v2_0
{
    /// <summary>
    /// API klasy DCM
    /// ---------------------------------------------
    /// | Wersja 2.0.0          | 07 September 2022 |
    /// ---------------------------------------------
    /// </summary>
    public class DCMClass_v2_0
    {
        #region Podłączenie DCM

        /// <summary>
        /// Platform-invoke bindings into the ftd2xx driver library. Device handles are carried as
        /// uint. Buffers are passed as raw pointers into managed arrays pinned with fixed. Every
        /// call returns a status that this class compares against FT_OK (0) before it takes the
        /// next step.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_OpenEx(
            void* pSerialNumber,
            uint Flags,
            ref uint FTHandle);

        [DllImport("ftd2xx.dll")]
        private static extern uint FT_Close(
            uint FTHandle);

        /// <summary>
        /// Overload used only to count attached devices. With FT_LIST_NUMBER_ONLY the driver writes
        /// the count through pNumDevices, and FindDevices passes null as the second pointer.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_ListDevices(
            void* pNumDevices,
            void* Arg,
            uint Flags);


        /// <summary>
        /// Overload used to query one device by index. FT_LIST_BY_INDEX is combined with
        /// FT_OPEN_BY_SERIAL_NUMBER or FT_OPEN_BY_DESCRIPTION, and the driver copies that string
        /// into the buffer at pSerialNumber. FindDevices therefore passes a pinned 64-byte array
        /// here.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_ListDevices(
            uint IndexDevice,
            void* pSerialNumber,
            uint Flags);

        /// <summary>
        /// Sends BytesToWrite bytes and reports through BytesWritten how many actually went out.
        /// Write compares that count with the frame length to decide whether to try again.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_Write(
            uint FTHandle,
            void* Buffer,
            uint BytesToWrite,
            ref uint BytesWritten);

        /// <summary>
        /// Reads up to BytesToRead bytes and may return fewer with an FT_OK status once the read
        /// timeout set in ConnectionSettings expires. ClearQueue, Write and Read all treat a short
        /// count as a reason to retry, not as a driver error.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_Read(
            uint FTHandle,
            void* Buffer,
            uint BytesToRead,
            ref uint BytesReturned);

        /// <summary>
        /// Per-handle read and write timeouts in milliseconds. They bound how long each FT_Read and
        /// FT_Write call made by this class can block.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetTimeouts(
            uint FTHandle,
            uint ReadTimeout,
            uint WriteTimeout);

        /// <summary>
        /// Sets the link speed as a raw divisor. Both ConnectionSettings methods use this instead
        /// of FT_SetBaudRate.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetDivisor(
            uint FTHandle,
            ushort Divisor);

        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetBaudRate(
            uint FTHandle,
            uint dwBaudRate);

        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetDataCharacteristics(
            uint FTHandle,
            byte WordLength,
            byte StopBits,
            byte Parity);

        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetFlowControl(
            uint FTHandle,
            ushort FlowControl,
            byte Xon,
            byte Xoff);

        [DllImport("ftd2xx.dll")]
        private static extern uint FT_Purge(
            uint FTHandle,
            uint Mask);

        /// <summary>
        /// Reports how many bytes are waiting in the receive and transmit queues. ClearQueue uses
        /// both counts to decide what to drain before each request.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_GetStatus(
            uint FTHandle,
            ref uint AmountInRxQueue,
            ref uint AmountInTxQueue,
            ref uint EventStatus);

        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetUSBParameters(
            uint FTHandle,
            uint InTransferSize,
            uint OutTransferSize);

        /// <summary>
        /// Resets the device behind a handle. It is the first step of both ConnectionSettings
        /// chains.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_ResetDevice(
            uint FTHandle);

        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetChars(
            uint ftHandle,
            byte uEventCh,
            byte uEventChEn,
            byte uErrorCh,
            byte uErrorChEn);

        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetLatencyTimer(
            uint ftHandle,
            byte Timer);

        /// <summary>
        /// Makes the driver cycle the USB port of an open handle. Only FtReset calls it, outside
        /// the framed protocol.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_CyclePort(
            uint ftHandle);

        /// <summary>
        /// Returns type, ID, serial number and description for an open handle. OpenDevices passes
        /// null for the last pointer and decides its link settings from the description alone.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_GetDeviceInfo(
            uint FTHandle,
            ref uint FT_DEVICE,
            ref uint FT_ID,
            void* pSerialNumber,
            void* pDescription,
            void* nic);

        /// <summary>
        /// Flag values for FT_ListDevices and FT_OpenEx. FindDevices ORs FT_LIST_BY_INDEX with one
        /// of the FT_OPEN_BY_ values to choose which string the driver returns for an index.
        /// OpenDevices and FindDevices open by serial number.
        /// </summary>
        private const uint FT_LIST_NUMBER_ONLY = 0x80000000;
        private const uint FT_OPEN_BY_SERIAL_NUMBER = 1;
        private const uint FT_OPEN_BY_DESCRIPTION = 2;

        private const uint FT_LIST_BY_INDEX = 0x40000000;
        private const uint FT_LIST_ALL = 0x20000000;

        /// <summary>
        /// Flow-control selectors for FT_SetFlowControl. Both ConnectionSettings methods pass
        /// FT_FLOW_NONE.
        /// </summary>
        private const ushort FT_FLOW_NONE = 0x0000;
        private const ushort FT_FLOW_RTS_CTS = 0x0100;

        /// <summary>
        /// FT_Purge mask that discards only the transmit queue. ClearQueue empties the receive side
        /// by reading it out instead.
        /// </summary>
        private const uint FT_PURGE_TX = 2;

        /// <summary>
        /// Success status shared by the driver calls and by every status this class produces
        /// itself.
        /// </summary>
        private const uint FT_OK = 0;
        /// <summary>
        /// Statuses set by this class rather than the driver. Read and Write give the timeout codes
        /// when a transfer stays short after every retry. Authorisation gives
        /// FT_AUTHORISATION_ERROR on a wrong key, and Read gives FT_CHECKSUM_ERROR on a bad reply.
        /// Device acknowledgement codes are shifted by Write to 31 and above, so they never equal
        /// these.
        /// </summary>
        private const uint FT_READ_TIMEOUT = 19;
        private const uint FT_WRITE_TIMEOUT = 20;
        private const uint FT_AUTHORISATION_ERROR = 21;
        private const uint FT_CHECKSUM_ERROR = 22;

        #endregion

        #region Stałe

        /// <summary>
        /// Fixed bytes 0 and 1 of every frame built by Write. They take part in the checksum like
        /// any other byte.
        /// </summary>
        private const byte HeaderA = 0x44;
        private const byte HeaderB = 0x43;

        /// <summary>
        /// Authorisation sends AuthorisationCommand with zero payload. It then expects
        /// AuthorisationKey as the first byte of a two-byte reply.
        /// </summary>
        private const byte AuthorisationCommand = 0x01;
        private const byte AuthorisationKey = 0x02;

        /// <summary>
        /// Command bytes placed at position 2 of the request frame. Each public method pairs one of
        /// these with its payload bytes. Query methods also supply a reply buffer whose length must
        /// match the number of bytes the device sends back, checksum included.
        /// </summary>
        private const byte WriteAllDigitalCommand = 0x02;
        private const byte ClearDigitalChannelCommand = 0x03;
        private const byte ClearAllDigitalCommand = 0x04;
        private const byte SetDigitalChannelCommand = 0x05;
        private const byte SetAllDigitalCommand = 0x06;
        private const byte ReadDigitalChannelCommand = 0x07;
        private const byte ReadAllDigitalCommand = 0x08;
        private const byte ReadCounterCommand = 0x09;
        private const byte ResetCounterCommand = 0x0A;

        private const byte SetCounterDebounceTimeCommand = 0x0B;
        private const byte SetCounterMaxCommand = 0x0C;
        private const byte ReadCounterMaxCommand = 0x19;
        private const byte SetCounterMinCommand = 0x0D;
        private const byte ReadCounterMinCommand = 0x1A;

        private const byte CCWRotationCommand = 0x0E;
        private const byte CWRotationCommand = 0x0F;

        private const byte ReadAnalogChannelCommand = 0x10;
        private const byte ReadAllAnalogCommand = 0x11;
        private const byte OutputAnalogChannel1Command = 0x12;
        private const byte OutputAnalogChannel2Command = 0x18;
        private const byte OutputAllAnalogCommand = 0x13;
        private const byte ClearAnalogChannelCommand = 0x14;
        private const byte SetAllAnalogCommand = 0x15;
        private const byte ClearAllAnalogCommand = 0x16;
        private const byte SetAnalogChannelCommand = 0x17;

        private const byte ReadVersionFirmwareCommand = 0x1B;

        private const byte WriteAllRelaysCommand = 0x1C;
        private const byte ClearRelayCommand = 0x1D;
        private const byte SetRelayCommand = 0x1E;

        private const byte READSTATUSCommand = 0x1F;

        private const byte READTEMP1Command = 0x20;
        private const byte READTEMP2Command = 0x21;
        private const byte READTEMP3Command = 0x22;
        private const byte READTEMP4Command = 0x23;
        private const byte READTEMP5Command = 0x24;

        private const byte READDSCNTCommand = 0x25;

        private const byte READDIGITALCommand = 0x26;

        private const byte READHUMCommand = 0x27;

        private const byte READTEMPHUMCommand = 0x28;

        private const byte READANALOG1Command = 0x29;
        private const byte READANALOG2Command = 0x2A;

        private const byte READ230Command = 0x2B;

        private const byte EAUTOCLOSECommand = 0x2C;
        private const byte DAUTOCLOSECommand = 0x2D;
        private const byte GAUTOCLOSECommand = 0x3C;

        private const byte EPOSSAVECommand = 0x2E;
        private const byte DPOSSAVECommand = 0x2F;
        private const byte GPOSSAVECommand = 0x3B;

        private const byte ReadCounterCommandExt = 0x30;
        private const byte ResetCounterCommandExt = 0x31;
        private const byte SETCOUNTERDEBOUNCETIMEEXTCommand = 0x32;
        /// <summary>
        /// Commands ending in 1 and 2 carry the low and high 16 bits of one 32-bit value in two
        /// separate frames. SetCounterMaxExt and SetCounterMinExt use these pairs, and
        /// SetImpPerTurn uses the same scheme. The matching GET commands return the whole value in
        /// one four-byte reply.
        /// </summary>
        private const byte SETCOUNTERMAXEXTCommand1 = 0x33;
        private const byte SETCOUNTERMAXEXTCommand2 = 0x3F;
        private const byte GETCOUNTERMAXEXTCommand = 0x42;

        private const byte SETCOUNTERMINEXTCommand1 = 0x34;
        private const byte SETCOUNTERMINEXTCommand2 = 0x41;
        private const byte GETCOUNTERMINEXTCommand = 0x40;

        private const byte ReadAllDigitalExtCommand = 0x43;

        private const byte STANDBYOFFCommand = 0x44;
        private const byte STANDBYONCommand = 0x45;
        private const byte GPOWERSTATECommand = 0x46;

        /// <summary>
        /// Low-word and high-word commands for SetImpPerTurn. GetImpPerTurn reads the combined
        /// value back through GETIMPPERTURNCommand.
        /// </summary>
        private const byte SETIMPPERTURN1Command = 0x47;
        private const byte SETIMPPERTURN2Command = 0x48;

        private const byte UPDATEFIRMWARECommand = 0x49;

        private const byte UPDATEROTARYFIRMWARESERIALCommand = 0x4A;
        private const byte UPDATEROTARYFIRMWARERFCommand = 0x4B;

        private const byte GoHomeCommand = 0x35;
        private const byte READMAINANALOG1Command = 0x39;
        private const byte READMAINANALOG2Command = 0x3A;
        private const byte READPRESSURECommand = 0x36;
        private const byte READTEMPINCommand = 0x37;
        private const byte READTEMPOUTCommand = 0x38;

        private const byte ReadRotaryCounter1Command = 0x3D;
        private const byte ReadRotaryCounter2Command = 0x3E;

        private const byte ResetRotaryCounter1Command = 0x4C;
        private const byte ResetRotaryCounter2Command = 0x4D;

        private const byte RotaryAutoOpen1Command = 0x4E;
        private const byte RotaryAutoOpen2Command = 0x4F;
        private const byte RotaryAutoClose1Command = 0x50;
        private const byte RotaryAutoClose2Command = 0x51;

        private const byte ReadLinkStrengthCommand = 0x52;

        private const byte GetLowVoltageMainCommand = 0x54;
        private const byte SetLowVoltageMainCommand = 0x53;
        private const byte GetLowVoltageRotaryCommand = 0x56;
        private const byte SetLowVoltageRotaryCommand = 0x55;

        private const byte GetHomeSensorPositionCommand = 0x58;
        private const byte SetHomeSensorPositionCommand = 0x57;
        private const byte GETIMPPERTURNCommand = 0x59;
        private const byte StopCommand = 0x5A;
        private const byte ReadStartCntCommand = 0x5B;

        private const byte ReadyCommand = 0x5C;
        private const byte SetStopTimeCommand = 0x5D;
        private const byte GetStopTimeCommand = 0x5E;

        private const byte GetCounterDebounceTimeExtCommand = 0x5F;

        private const byte SetDebounceTimeInputsCommand = 0x60;
        private const byte ReadDebounceTimeInputsCommand = 0x61;

        private const byte FindHomeCommand = 0x62;
        private const byte NegHomeSensorActiveStateCommand = 0x63;
        private const byte PowerOnlyAtHomeCommand = 0x64;

        private const byte SetAutoCloseEventsCommand = 0x65;
        private const byte GetAutoCloseEventsCommand = 0x66;

        private const byte SetAutoCloseTimeCommand = 0x67;
        private const byte GetAutoCloseTimeCommand = 0x68;

        private const byte SetShutterConfigCommand = 0x69;
        private const byte GetShutterConfigCommand = 0x6A;

        private const byte ReadVersionFirmwareRotaryCommand = 0x6B;


        private const byte ReadCommunicationModeCommand = 0x6C;
        private const byte WriteCommunicationModeCommand = 0x6D;

        private const byte SETTHERM1MODECommand = 0x6E;
        private const byte SETTHERM1OUT1Command = 0x6F;
        private const byte SETTHERM1OUT2Command = 0x70;
        private const byte SETTHERM1HISTCommand = 0x71;
        private const byte SETTHERM1VALCommand = 0x72;
        private const byte GETTHERM1MODECommand = 0x73;
        private const byte GETTHERM1OUT1Command = 0x74;
        private const byte GETTHERM1OUT2Command = 0x75;
        private const byte GETTHERM1HISTCommand = 0x76;
        private const byte GETTHERM1VALCommand = 0x77;

        private const byte SETTHERM2MODECommand = 0x78;
        private const byte SETTHERM2OUT1Command = 0x79;
        private const byte SETTHERM2OUT2Command = 0x7A;
        private const byte SETTHERM2HISTCommand = 0x7B;
        private const byte SETTHERM2VALCommand = 0x7C;
        private const byte GETTHERM2MODECommand = 0x7D;
        private const byte GETTHERM2OUT1Command = 0x7E;
        private const byte GETTHERM2OUT2Command = 0x7F;
        private const byte GETTHERM2HISTCommand = 0x80;
        private const byte GETTHERM2VALCommand = 0x81;

        private const byte SETTHERM3MODECommand = 0x82;
        private const byte SETTHERM3OUT1Command = 0x83;
        private const byte SETTHERM3OUT2Command = 0x84;
        private const byte SETTHERM3HISTCommand = 0x85;
        private const byte SETTHERM3VALCommand = 0x86;
        private const byte GETTHERM3MODECommand = 0x87;
        private const byte GETTHERM3OUT1Command = 0x88;
        private const byte GETTHERM3OUT2Command = 0x89;
        private const byte GETTHERM3HISTCommand = 0x8A;
        private const byte GETTHERM3VALCommand = 0x8B;


        /// <summary>
        /// Class-wide link settings. ConnectionSettings and ConnectionSettings2 declare local
        /// constants with the same names, and inside those methods the locals are what reach the
        /// driver.
        /// </summary>
        private const uint CReadTimeout = 0x14;
        private const uint CWriteTimeout = 0x01;
        private const uint CBaudRate = 691200;
        private const ushort CDivisor = 0x0003;
        private const byte CWordLength = 0x08;
        private const byte CStopBits = 0x00;
        private const byte CParity = 0x00;

        /// <summary>
        /// Length of every request frame built by Write. Reply buffers are sized from it:
        /// CByteNumber - 1 is four data bytes plus checksum, - 3 is two data bytes plus checksum,
        /// and - 4 is one data byte plus checksum. Changing this value changes those reply lengths
        /// as well.
        /// </summary>
        private const byte CByteNumber = 0x06;
        private const uint CDeadmanTimeout = 0x02;
        private const byte CLatencyTimer = 0x10;

        /// <summary>
        /// Attempt limit for every retry loop in the class. Each do/while starts at CIterationJ and
        /// stops after six tries, keeping the last status even when it is a failure.
        /// </summary>
        private const byte CIterationJ = 0x06;
        private const byte CIterationI = 0x06;

        /// <summary>
        /// Value returned by ReadVersionDll. It is fixed here and never read from the device.
        /// </summary>
        private const double CVersion = 2.30;

        #endregion

        private System.Text.ASCIIEncoding enc = new System.Text.ASCIIEncoding();

        #region Funkcje Wewnętrzne

        /// <summary>
        /// Puts a freshly opened handle into the link mode used for devices with the non-v2
        /// accepted description. The steps run as a chain: reset, USB transfer size, latency timer,
        /// divisor, data format, timeouts, flow control, special characters. Each step runs only if
        /// all earlier steps returned FT_OK. The result is the status of the first failing step, or
        /// FT_OK when all succeed.
        /// </summary>
        private uint ConnectionSettings(int FTHandle)
        {
            // These local constants shadow the class fields of the same names for the rest of this
            // method.
            const byte CReadTimeout = 0x14;
            const byte CWriteTimeout = 0x01;
            const ushort CDivisor = 0x0003;
            const byte CWordLength = 0x08;
            const byte CStopBits = 0x00;
            const byte CParity = 0x00;
            const byte CLatencyTimer = 0x10;

            uint Error;

            // First step of the chain. If it fails, no later step runs and this status is returned
            // unchanged.
            Error = FT_ResetDevice((uint)FTHandle);
            if (Error == FT_OK)
            {
                // Sets the USB IN transfer size to 64 bytes, well above the six-byte maximum of
                // any reply in this protocol.
                Error = FT_SetUSBParameters((uint)FTHandle, 64, 0);
                if (Error == FT_OK)
                {
                    // Latency timer of 0x10 (16 ms), the longest the driver holds a partly filled
                    // receive buffer before passing it up. A one-byte acknowledgement or short
                    // reply can wait up to this long.
                    Error = FT_SetLatencyTimer((uint)FTHandle, CLatencyTimer);
                    if (Error == FT_OK)
                    {
                        // The link speed comes from this raw divisor. ConnectionSettings2 differs
                        // from this method only in the value passed here.
                        Error = FT_SetDivisor((uint)FTHandle, CDivisor);
                        if (Error == FT_OK)
                        {
                            // Eight data bits, one stop bit (0) and no parity (0).
                            Error = FT_SetDataCharacteristics((uint)FTHandle,
                                CWordLength,
                                CStopBits,
                                CParity);
                            if (Error == FT_OK)
                            {
                                // Read timeout 0x14 (20 ms) and write timeout 1 ms. A silent
                                // device therefore costs up to six 20 ms reads in each retry loop
                                // of Write or Read before a timeout code is returned.
                                Error = FT_SetTimeouts((uint)FTHandle,
                                    (uint)CReadTimeout,
                                    (uint)CWriteTimeout);
                                if (Error == FT_OK)
                                {
                                    // Flow control is off. The Xon and Xoff byte arguments are
                                    // supplied, but FT_FLOW_NONE is the mode selected.
                                    Error = FT_SetFlowControl((uint)FTHandle,
                                        FT_FLOW_NONE,
                                        (byte)1,
                                        (byte)2);
                                    if (Error == FT_OK)
                                    {
                                        // Event and error characters are both disabled, so the
                                        // driver does not treat any reply byte specially.
                                        Error = FT_SetChars((uint)FTHandle,
                                            0,
                                            0,
                                            0,
                                            0);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            // FT_OK only if every step above ran and succeeded.
            return Error;
        }

        /// <summary>
        /// Same configuration chain as ConnectionSettings, used for devices whose description is
        /// the v2 string. FindDevices and OpenDevices choose between the two from that description.
        /// </summary>
        private uint ConnectionSettings2(int FTHandle)
        {
            const byte CReadTimeout = 0x14;
            const byte CWriteTimeout = 0x01;
            // The only constant that differs from ConnectionSettings, giving this device type its
            // own link speed.
            const ushort CDivisor = 0x000D;
            const byte CWordLength = 0x08;
            const byte CStopBits = 0x00;
            const byte CParity = 0x00;
            const byte CLatencyTimer = 0x10;

            uint Error;

            Error = FT_ResetDevice((uint)FTHandle);
            if (Error == FT_OK)
            {
                Error = FT_SetUSBParameters((uint)FTHandle, 64, 0);
                if (Error == FT_OK)
                {
                    Error = FT_SetLatencyTimer((uint)FTHandle, CLatencyTimer);
                    if (Error == FT_OK)
                    {
                        Error = FT_SetDivisor((uint)FTHandle, CDivisor);
                        if (Error == FT_OK)
                        {
                            Error = FT_SetDataCharacteristics((uint)FTHandle,
                                CWordLength,
                                CStopBits,
                                CParity);
                            if (Error == FT_OK)
                            {
                                Error = FT_SetTimeouts((uint)FTHandle,
                                    (uint)CReadTimeout,
                                    (uint)CWriteTimeout);
                                if (Error == FT_OK)
                                {
                                    Error = FT_SetFlowControl((uint)FTHandle,
                                        FT_FLOW_NONE,
                                        (byte)1,
                                        (byte)2);
                                    if (Error == FT_OK)
                                    {
                                        Error = FT_SetChars((uint)FTHandle,
                                            0,
                                            0,
                                            0,
                                            0);
                                    }
                                }
                            }
                        }
                    }
                }
            }

            return Error;
        }

        /// <summary>
        /// Empties both driver queues before a new request, so bytes left from an earlier exchange,
        /// or from a retried one, are not read as this frame's acknowledgement. Pending receive
        /// bytes are read out and discarded, and pending transmit bytes are purged. Returns the
        /// status of FT_GetStatus, or of the last FT_Read when there was something to drain. Write
        /// ignores it.
        /// </summary>
        private unsafe uint ClearQueue(uint FTHandle)
        {
            uint Error;

            // Rx and Tx start at 0, so when the driver reports empty queues both the drain and the
            // purge are skipped.
            uint Rx = 0;
            uint Tx = 0;
            uint Status = 0;

            Error = FT_GetStatus(FTHandle, ref Rx, ref Tx, ref Status);
            if (Rx != 0)
            {
                uint BytesReturned = 0;
                // The buffer is sized to the exact count reported. The loop reads that many bytes
                // and retries up to six times while the driver succeeds but returns fewer.
                byte[] Buff = new byte[Rx];
                fixed(byte* pBuff = Buff){

                int i = CIterationJ;
                do
                {
                    Error = FT_Read(FTHandle, pBuff, Rx, ref BytesReturned);
                    i--;
                } while ((Error == FT_OK) &&
                         (BytesReturned != Rx) &&
                         (i > 0));
                }
            }
            // Unsent bytes are thrown away rather than waited for, and the purge status is not
            // kept.
            if (Tx != 0)
            {
                FT_Purge(FTHandle, FT_PURGE_TX);
            }
            return Error;
        }

        /// <summary>
        /// XOR checksum shared by Write and Read. For arrays of three or more bytes it XORs every
        /// byte except the last, which is the slot the checksum occupies. A two-byte reply (one
        /// data byte plus checksum) yields its data byte. Example for ClearAllDigital: 0x44 ^ 0x43
        /// = 0x07, then ^ 0x04 = 0x03, then ^ 0x00 ^ 0x00 leaves 0x03, so the frame ends in 0x03.
        /// </summary>
        private byte Checksum(byte[] cbuf)
        {
            byte checksum = cbuf[0];
            // With two bytes the loop below would not run at all, so the early return gives the
            // same value, byte 0.
            if (cbuf.Length == 2)
            {
                return cbuf[0];
            }
            else
            {
                // Stops before the last index because that position holds the checksum being
                // computed or checked.
                for (int i = 1; i < cbuf.Length - 1; i++)
                {
                    checksum = (byte)(checksum ^ cbuf[i]);
                }
            }
            return checksum;
        }

        /// <summary>
        /// Sends one request frame and waits for its one-byte acknowledgement. It returns FT_OK
        /// only if the whole frame went out and the acknowledgement byte is 0. A driver failure is
        /// returned as is, and a short write becomes FT_WRITE_TIMEOUT. A missing acknowledgement
        /// becomes FT_READ_TIMEOUT, and a nonzero one becomes its value plus 30. Query methods call
        /// Read only after this returns FT_OK, because their data reply arrives after the
        /// acknowledgement.
        /// </summary>
        private unsafe uint Write(uint FTHandle,
            byte Command,
            byte Buff1,
            byte Buff2)
        {
            uint Error = FT_OK;
            uint WriteBuffSize = CByteNumber;

            uint BytesReturned = 0;
            BytesReturned = 0;
            // Layout: header A, header B, command, payload 1, payload 2, checksum.
            byte[] WriteBuff = new byte[WriteBuffSize];

            WriteBuff[0] = HeaderA;
            WriteBuff[1] = HeaderB;
            WriteBuff[2] = Command;
            WriteBuff[3] = Buff1;
            WriteBuff[4] = Buff2;
            // Filled last because Checksum XORs bytes 0 to 4. Example for WriteAllDigital with
            // Data 0x05: 0x44 ^ 0x43 = 0x07, ^ 0x02 = 0x05, ^ 0x05 = 0x00, ^ 0x00 = 0x00.
            WriteBuff[5] = Checksum(WriteBuff);

            fixed(byte* pWriteBuff = WriteBuff){
            // Stale queue contents are cleared just before sending, so the byte read below answers
            // this frame.
            ClearQueue(FTHandle);

            int i = CIterationJ;
            // Up to six writes while the driver succeeds but reports fewer bytes than the frame
            // length. A driver error ends the loop at once and is returned unchanged.
            do
            {
                Error = FT_Write(FTHandle, pWriteBuff,
                    WriteBuffSize, ref BytesReturned);
                i--;
            } while ((Error == FT_OK) &&
                     (WriteBuffSize != BytesReturned) &&
                     (i > 0));

            // Reached with a short count only after every attempt has been used, and that case is
            // reported as a write timeout.
            if ((Error == FT_OK) && (WriteBuffSize != BytesReturned))
            {
                Error = FT_WRITE_TIMEOUT;
            }
            else
            {
                if (Error == FT_OK)
                {
                    uint ReadBuffSize = 0x01;

                    // WriteBuff is reused as the one-byte acknowledgement buffer, since the frame
                    // is no longer needed.
                    WriteBuff = new byte[ReadBuffSize];
                    fixed (byte* pReadBuff = WriteBuff)
                    {
                        i = CIterationJ;
                        do
                        {
                            BytesReturned = 0;
                            Error = FT_Read(FTHandle, pReadBuff,
                                ReadBuffSize, ref BytesReturned);
                            i--;
                        } while ((Error == FT_OK) &&
                                (ReadBuffSize != BytesReturned) &&
                                (i > 0));
                    }
                    // No acknowledgement byte arrived within six read attempts.
                    if ((Error == FT_OK) && (ReadBuffSize != BytesReturned))
                    {
                        Error = FT_READ_TIMEOUT;
                    }
                    else
                    {
                        // A nonzero acknowledgement is an error reported by the device. Adding 30
                        // keeps it above every code defined in this class, the largest being 22.
                        // Example: acknowledgement 3 gives Error 33.
                        if (WriteBuff[0] != 0)
                        {
                            Error = (uint)WriteBuff[0] + 30;
                        }
                    }
                }
            }
        }
            return Error;
        }

        /// <summary>
        /// Fetches a reply of exactly cbuf.Length bytes, to be called right after Write returns
        /// FT_OK. The caller's array length sets how many bytes are expected, and its last byte
        /// must hold the checksum. Returns FT_READ_TIMEOUT when fewer bytes arrive after six tries,
        /// and FT_CHECKSUM_ERROR when the last byte does not match Checksum. Example three-byte
        /// reply 0x34, 0x12, 0x26 passes because 0x34 ^ 0x12 = 0x26.
        /// </summary>
        private unsafe uint Read(uint FTHandle, ref byte[] cbuf)
        {
            uint Error = FT_OK;
            uint BytesReturned = 0;
            uint ReadBuffSize = (uint)cbuf.Length;

            int i = CIterationJ;
            fixed (byte* pReadBuff = cbuf)
            {
                // Retries while the driver succeeds but returns fewer bytes than the buffer holds.
                // A driver error ends the loop and is returned as is.
                do
                {
                    BytesReturned = 0;
                    Error = FT_Read(FTHandle, pReadBuff,
                        ReadBuffSize, ref BytesReturned);
                    i--;
                } while ((Error == FT_OK) &&
                        (ReadBuffSize != BytesReturned) &&
                        (i > 0));
            }
            if ((Error == FT_OK) && (ReadBuffSize != BytesReturned))
            {
                Error = FT_READ_TIMEOUT;
            }
            else if ((Error == FT_OK) && (cbuf[cbuf.Length - 1] != Checksum(cbuf)))
            {
                // Checked only when the full length arrived. For a two-byte reply this means the
                // checksum byte must equal the data byte.
                Error = FT_CHECKSUM_ERROR;
            }
            return Error;
        }

        /// <summary>
        /// Checks that the device on FTHandle answers the authorisation command with the expected
        /// key. Each attempt is a full Write plus a two-byte Read, and up to six attempts are made.
        /// The status of the last attempt is returned, so FT_OK means one attempt matched.
        /// </summary>
        private uint Authorisation(uint FTHandle)
        {
            uint Error;
            byte[] Buff = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write(FTHandle, AuthorisationCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read(FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        // Only byte 0 is compared. Byte 1 has already been checked by Read as the
                        // checksum.
                        if (Buff[0] == AuthorisationKey)
                        {
                            Error = FT_OK;
                        }
                        else
                        {
                            Error = FT_AUTHORISATION_ERROR;
                        }
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            return Error;
        }

        #endregion

        #region API

        /// <summary>
        /// FindDevices()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca macierz ustrojstw pod którymi jest DCM (sprawdzane są ustrojstwa
        /// z sygnetem FTDI, które przeszły autoryzację).
        /// 
        /// Jeżeli jakieś ustrojstwa są podłączone to w tablicy TDevices są ich numery seryjne
        /// (można poźniej użyć do podłączenia w OpenDevices) a funkcja zwraca ich ilość.
        /// 
        /// Jeżeli wystąpił błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0.0            |   07 Wrzesień 2022
        /// </summary>
        /// <param name="TDevices"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public unsafe int FindDevices(ref byte[][] TDevices, ref uint Error)
        {
            // Lists attached devices and fetches each one's serial number and description. Devices
            // with an accepted description are probed: opened, given the matching link settings,
            // and authorised. Serial buffers of devices that pass are returned through TDevices,
            // and their count is the return value. Every probe handle is closed again, so a caller
            // still needs OpenDevices. If the count call finds no devices, TDevices is not
            // assigned.
            uint Error_1;

            uint NumDevices = 0;
            Stack<byte[]> STDevices = new Stack<byte[]>();

            void* pNumDevices = &NumDevices;
            // Count only. With FT_LIST_NUMBER_ONLY the driver writes through pNumDevices, and no
            // per-device data is fetched.
            Error = FT_ListDevices(pNumDevices, null, FT_LIST_NUMBER_ONLY);

            if ((Error == FT_OK) && (NumDevices > 0))
            {
                for (uint i = 0; i < NumDevices; i++)
                {
                    // New 64-byte buffers for each index. A serial buffer that passes is pushed as
                    // the array itself, so reusing one array across iterations would make every
                    // entry share the same bytes.
                    byte[] pcBufferDevicesSerialNumber = new byte[64];
                    byte[] pcBufferDevicesDescription = new byte[64];
                    fixed (byte* pBufferDevicesDescription = pcBufferDevicesDescription)
                    {
                        fixed (byte* pBufferDevicesSerialNumber = pcBufferDevicesSerialNumber)
                        {
                            // Both strings are fetched for the same index. Error_1 keeps the
                            // description status apart, so a failure of either call skips the
                            // device.
                            Error = FT_ListDevices(i, pBufferDevicesSerialNumber, FT_LIST_BY_INDEX | FT_OPEN_BY_SERIAL_NUMBER);
                            Error_1 = FT_ListDevices(i, pBufferDevicesDescription, FT_LIST_BY_INDEX | FT_OPEN_BY_DESCRIPTION);

                            ASCIIEncoding Encoding = new ASCIIEncoding();
                            String Test = Encoding.GetString(pcBufferDevicesDescription);
                            // Only the two accepted description strings lead to a probe. Any other
                            // device is logged and skipped. The description is decoded from the
                            // whole 64-byte buffer.
                            if ((((Error == FT_OK) && (Error_1 == FT_OK)) && (String.Compare(Test, "MiveViaUSB Card") == 0)) ||
                                (((Error == FT_OK) && (Error_1 == FT_OK)) && (String.Compare(Test, "MiveViaUSB Card v2") == 0)))
                            {
                                uint FTTestHandle = 0;
                                // The serial buffer just filled by the driver is used directly as
                                // the key for opening by serial number.
                                Error = FT_OpenEx(pBufferDevicesSerialNumber, FT_OPEN_BY_SERIAL_NUMBER, ref FTTestHandle);
                                if (Error == FT_OK)
                                {
                                    // The v2 description selects ConnectionSettings2, and the
                                    // other accepted description uses ConnectionSettings.
                                    if (String.Compare(Test, "MiveViaUSB Card v2") == 0)
                                    {
                                        Error = ConnectionSettings2((int)FTTestHandle);
                                    }
                                    else
                                    {
                                        Error = ConnectionSettings((int)FTTestHandle);
                                    }

                                    if (Error == FT_OK)
                                    {
                                        // Authorisation runs only when the link settings
                                        // succeeded, because the exchange depends on the
                                        // configured timeouts and speed.
                                        Error = Authorisation(FTTestHandle);
                                        if (Error == FT_OK)
                                        {
                                            // Only authorised devices are collected. A device that
                                            // fails is logged and left out without stopping the
                                            // scan.
                                            STDevices.Push(pcBufferDevicesSerialNumber);
                                        }
                                        else
                                        {
                                            WriteToLog("FindDevices: Błąd autoryzacji", Error.ToString());
                                        }
                                    }
                                    else
                                    {
                                        WriteToLog("FindDevices: Błąd ustawiania parametrów transmisji", Error.ToString());
                                    }
                                    // The probe handle is closed whether the settings or
                                    // authorisation passed or failed.
                                    FT_Close(FTTestHandle);
                                }
                                else
                                {
                                    WriteToLog("FindDevices: błąd połączenia FT_OpenEx", Error.ToString());
                                }
                            }
                            else
                            {
                                WriteToLog("FindDevices: Brak podpisów FTDI", Error.ToString());
                            }
                        }
                    }
                }
                // NumDevices now holds the number of authorised devices, which becomes the return
                // value.
                NumDevices = (uint)STDevices.Count;
                TDevices = new byte[NumDevices][];

                for (int j = 0; j < NumDevices; j++)
                {
                    // Popping from the stack fills TDevices in reverse order of discovery, so the
                    // last authorised index comes first.
                    TDevices[j] = STDevices.Pop();
                }
            }

            // Error comes from the last step run for the last index. It can be nonzero even when
            // earlier devices were returned in TDevices.
            if (Error != FT_OK)
            {
                WriteToLog("FindDevices: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return (int)NumDevices;
        }

        /// <summary>
        /// ConnectionTest()
        /// ------------------------------------------------------------------------
        /// Funkcja sprawdza czy DCM podłączone na portach USB przechodzi autoryzację.
        /// 
        /// Jeżeli tak to funkcja zwraca true.
        /// 
        /// Jeżeli nie zwraca funkcja zwraca false oraz w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public bool ConnectionTest(int FTHandle, ref uint Error)
        {
            // Runs only the authorisation exchange on a handle that is already open and
            // configured, with no reopen or settings step. When it returns false, the failing
            // status is in Error.
            Error = Authorisation((uint)FTHandle);
            if (Error == FT_OK) return true;

            WriteToLog("ConnectionTest: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());

            return false;
        }

        /// <summary>
        /// OpenDevices()
        /// ------------------------------------------------------------------------
        /// Funkcja podłącza się do DCM z numerem seryjnym podanym w sSerialNumber.
        /// 
        /// Jeżeli nie uda się podłączyć funkcja zwraca -1 oraz w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="sSerialNumber"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public unsafe int OpenDevices(ref byte[] sSerialNumber, ref uint Error)
        {
            // Opens the device with the given serial number, such as one returned by FindDevices,
            // and applies the link settings chosen from its description. The handle is returned as
            // an int whenever FT_OpenEx succeeds, even if a later step fails. Error then holds the
            // status of the settings call, which the caller must check. Returns -1 only when
            // opening fails.
            uint FTHandle = 0;
            fixed (byte* pSerialNumber = sSerialNumber)
            {
                Error = FT_OpenEx(pSerialNumber, FT_OPEN_BY_SERIAL_NUMBER, ref FTHandle);
            }
            if (Error == FT_OK)
            {

                uint DeviceType = 0;
                uint DeviceID = 0;
                byte[] pcBufferDevicesSerialNumber = new byte[64];
                byte[] pcBufferDevicesDescription = new byte[64];

                fixed (byte* pBufferDevicesSerialNumber = pcBufferDevicesSerialNumber)
                {
                    fixed (byte* pBufferDevicesDescription = pcBufferDevicesDescription)
                    {
                        // Fetched so the description can decide which link settings apply. Its
                        // status is overwritten by the settings call below.
                        Error = FT_GetDeviceInfo(FTHandle, ref DeviceType, ref DeviceID, pBufferDevicesSerialNumber, pBufferDevicesDescription, null);
                    }
                }
                ASCIIEncoding Encoding = new ASCIIEncoding();
                String Test = Encoding.GetString(pcBufferDevicesDescription);


                // Same rule as in FindDevices: the v2 description selects ConnectionSettings2, and
                // any other description gets ConnectionSettings.
                if (String.Compare(Test, "MiveViaUSB Card v2") == 0)
                {
                    Error = ConnectionSettings2((int)FTHandle);
                }
                else
                {
                    Error = ConnectionSettings((int)FTHandle);
                }

                // The driver handle is cast to int for callers, and each method that takes
                // FTHandle casts it back to uint.
                return (int)FTHandle;
            }

            WriteToLog("OpenDevices: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            // Reached only when FT_OpenEx fails. The failure is logged, and -1 tells the caller no
            // handle exists.
            return -1;
        }

        /// <summary>
        /// CloseDevice()
        /// ------------------------------------------------------------------------
        /// Funkcja zamyka port DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void CloseDevice(int FTHandle, ref uint Error)
        {
            
            // Releases the driver handle, which is not valid for later calls. Not retried: a
            // failure is logged once and left in Error.
            Error = FT_Close((uint)FTHandle);
            if (Error != FT_OK)
            {
                WriteToLog("CloseDevice: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// WriteAllDigital()
        /// ------------------------------------------------------------------------
        /// Funkcja wysyła dane Data na DCM FTHandle.
        /// 
        /// Data steruje wyjściami Digital większość to dioda HSL.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Data"></param>
        /// <param name="Error"></param>
        public void WriteAllDigital(int FTHandle, byte Data, ref uint Error)
        {
            // Pattern shared by most device commands: the whole Write exchange, with queue
            // clearing and acknowledgement, is repeated up to six times until it returns FT_OK.
            // Only a final failure is logged. Data goes in the first payload byte, and the second
            // is zero.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, WriteAllDigitalCommand, Data, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("WriteAllDigital: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// ClearDigitalChannel()
        /// ------------------------------------------------------------------------
        /// Funkcja "kasuje" wyjście Digital o numerze Channel (1-6) na DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Channel"></param>
        /// <param name="Error"></param>
        public void ClearDigitalChannel(int FTHandle,
            byte Channel,
            ref uint Error)
        {
            // Channel arrives numbered from 1 and is sent numbered from 0, so Channel 1 goes out
            // as 0. A Channel of 0 wraps to 255 in the default unchecked context.
            Channel--;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ClearDigitalChannelCommand, Channel, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ClearDigitalChannel: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// ClearAllDigital()
        /// ------------------------------------------------------------------------
        /// Funkcja "kasuje" wszystkie wyjścia Digital na DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void ClearAllDigital(int FTHandle, ref uint Error)
        {
            // Both payload bytes are zero, and the command byte alone selects the action.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ClearAllDigitalCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ClearAllDigital: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// SetDigitalChannel()
        /// ------------------------------------------------------------------------
        /// Funkcja "ustawia" wyjście Digital o numerze Channel (1-6) na DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Channel"></param>
        /// <param name="Error"></param>
        public void SetDigitalChannel(int FTHandle,
            byte Channel, ref uint Error)
        {
            // Same conversion from 1-based to 0-based numbering as ClearDigitalChannel before the
            // command is sent.
            Channel--;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetDigitalChannelCommand, Channel, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetDigitalChannel: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// SetAllDigital()
        /// ------------------------------------------------------------------------
        /// Funkcja "ustawia" wszystkie wyjścia Digital na DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void SetAllDigital(int FTHandle, ref uint Error)
        {
            // Like ClearAllDigital, the command byte alone selects the action, with both payload
            // bytes zero.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetAllDigitalCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetAllDigital: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// ReadDigitalChannel()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta stan wyjścia Digital o numerze Channel (1-6) na DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Channel"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public bool ReadDigitalChannel(int FTHandle, byte Channel,
            ref uint Error)
        {
            // Converts the channel to 0-based, sends the query and reads a two-byte reply: the
            // state byte and a checksum equal to it.
            Channel--;
            byte[] Buff = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadDigitalChannelCommand, Channel,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    // False is returned only for a valid reply whose state byte is 0. Any other
                    // outcome returns true, including failure after every attempt, so true is
                    // meaningful only when Error is FT_OK.
                    if ((Error == FT_OK) && (Buff[0] == (byte)0))
                    {
                        return false;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadDigitalChannel: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return true;
        }

        /// <summary>
        /// ReadAllDigitalExt()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta stan wszystkich wyjść Digital na DCM FTHandle.
        /// W zwróconej wartości najwyższy bajt oraz dwa najniższe określają stan
        /// wyjść.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public ulong ReadAllDigitalExt(int FTHandle, ref uint Error)
        {
            // Local constant shadowing the class field of the same name. Both are 6: five data
            // bytes plus checksum.
            const uint CByteNumber = 6;

            byte[] Buff = new byte[CByteNumber];
            ulong Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadAllDigitalExtCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        // Bytes 0 to 4 form a little-endian 40-bit value. Example: reply 0x01,
                        // 0x02, 0x03, 0x04, 0x05 gives 0x0504030201.
                        Result = ((ulong)Buff[4]) << 32;
                        Result += ((ulong)Buff[3]) << 24;
                        Result += ((ulong)Buff[2]) << 16;
                        Result += ((ulong)Buff[1]) << 8;
                        Result += ((ulong)Buff[0]);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadAllDigitalExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            // Returns 0 when every attempt fails, because Result is written only after a valid
            // reply.
            return Result;
        }

        /// <summary>
        /// ResetCounter()
        /// ------------------------------------------------------------------------
        /// Funkcja ustawia licznik kroków na zero, oraz "kasuje" flagi Min i Max na
        /// DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void ResetCounter(int FTHandle, ref uint Error)
        {
            // Command-only request: after the acknowledgement no reply data is read.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ResetCounterCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ResetCounter: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// ReadCounter()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta wartość licznika kroków na DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public short ReadCounter(int FTHandle, ref uint Error)
        {
            // Three bytes: two counter bytes plus checksum.
            byte[] Buff = new byte[(uint)CByteNumber - 3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadCounterCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        // Decoded as a little-endian signed 16-bit value. Example: bytes 0xFE,
                        // 0xFF give (short)0xFF00 = -256, plus 254 = -2. Bytes 0x34, 0x12 give
                        // 4660.
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounter: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            // Stays 0 if no attempt produced a valid reply.
            return Result;
        }

        /// <summary>
        /// CCWRotation()
        /// ------------------------------------------------------------------------
        /// Funkcja wysyła do DCM FTHandle Step kroków w kierunku przeciwnym do
        /// ruchu wskazówek zegara.
        /// 
        /// W trakcie ruchu zegar jest zatrzymany. Po zakończeniu ruchu zegar 
        /// zostaje ustawiony na wartość Step.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Step"></param>
        /// <param name="Error"></param>
        public void CCWRotation(int FTHandle, ushort Step, ref uint Error)
        {
            // Step is split little-endian across the two payload bytes. Example: 1000 = 0x03E8 is
            // sent as 0xE8 then 0x03.
            byte Buff1 = (byte)Step;
            byte Buff2 = (byte)(Step >> 8);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, CCWRotationCommand, Buff1, Buff2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("CCWRotation: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// CWRotation()
        /// ------------------------------------------------------------------------
        /// Funkcja wysyła do DCM FTHandle Step kroków w kierunku ruchu wskazówek 
        /// zegara.
        /// 
        /// W trakcie ruchu zegar jest zatrzymany. Po zakończeniu ruchu zegar 
        /// zostaje ustawiony na wartość Step.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Step"></param>
        /// <param name="Error"></param>
        public void CWRotation(int FTHandle, ushort Step, ref uint Error)
        {
            // Same encoding as CCWRotation, with a different command byte. Example: 1 is sent as
            // 0x01, 0x00.
            byte Buff1 = (byte)Step;
            byte Buff2 = (byte)(Step >> 8);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, CWRotationCommand, Buff1, Buff2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("CWRotation: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// ReadCounterMax()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta wartość Max z DCM FTHandle.
        /// 
        /// Max to wartość przekroczona której licznik będzie miał w statusie Max.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public short ReadCounterMax(int FTHandle, ref uint Error)
        {
            // Three-byte reply decoded as a little-endian signed 16-bit value, as in ReadCounter.
            // Returns 0 if every attempt fails.
            byte[] Buff = new byte[3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadCounterMaxCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterMax: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// ReadCounterMin()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta wartość Min z DCM FTHandle.
        /// 
        /// Min to wartość przekroczona której licznik będzie miał w statusie Min.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public short ReadCounterMin(int FTHandle, ref uint Error)
        {
            // Same decoding as ReadCounterMax, using the Min query command.
            byte[] Buff = new byte[3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadCounterMinCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterMin: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// ReadVersionDll()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca wersję DLL.
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <returns></returns>
        public double ReadVersionDll()
        {
            // Returns the class constant without any device traffic.
            return CVersion;
        }

        /// <summary>
        /// ReadVersionFirmware()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta wersję firmware DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public double ReadVersionFirmware(int FTHandle, ref uint Error)
        {
            double Result = 0;
            byte[] Buff = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadVersionFirmwareCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        // Maps the single version byte b to (b - 1) / 10 + 1. Example: byte 13
                        // gives 12 / 10 + 1 = 2.2, and byte 1 gives 1.0.
                        Result = Convert.ToDouble(Buff[0] - 1) / 10 + 1;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadVersionFirmware: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// READHUM()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca wilgotność względną z sensora umieszczonego w rotatorze.
        /// (wilg. wyrażona w %)
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public float READHUM(int FTHandle, ref uint Error)
        {
            float Result = 0;
            // Five bytes: a four-byte float and its checksum.
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READHUMCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        // The first four bytes are read as a float in the host's byte order. The
                        // checksum byte at index 4 has already been verified by Read.
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READHUM: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// READTEMPHUM()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca temperaturę z sensora umieszczonego w rotatorze.
        /// (temp, wyrażona w C)
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public float READTEMPHUM(int FTHandle, ref uint Error)
        {
            float Result = 0;
            // Same five-byte float exchange as READHUM, with its own command byte. Returns 0 when
            // no attempt succeeds.
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READTEMPHUMCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READTEMPHUM: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// READANALOG1()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca odczyt ADC1 (np... ciśnienie).
        /// (odczyt wyrażony w V)
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public float READANALOG1(int FTHandle, ref uint Error)
        {
            float Result = 0;
            // Same five-byte float exchange as READHUM, using READANALOG1Command.
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READANALOG1Command, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READANALOG1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// READANALOG2()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca odczyt ADC2 (np... temperatura).
        /// (odczyt wyrażony w V)
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public float READANALOG2(int FTHandle, ref uint Error)
        {
            float Result = 0;
            // Same five-byte float exchange as READHUM, using READANALOG2Command.
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READANALOG2Command, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READANALOG2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// READ230()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca 1 w przypadku podłączonego napięcia pomocniczego 
        /// (np... napięcie dla silników o ile DCM jest w trybie DCM Limited Line).
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public bool READ230(int FTHandle, ref uint Error)
        {
            // Two-byte reply. Returns false only for a valid zero byte, and true otherwise,
            // including when every attempt fails.
            byte[] Buff = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READ230Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if ((Error == FT_OK) && (Buff[0] == (byte)0))
                    {
                        return false;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READ230: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return true;
        }

        /// <summary>
        /// EAUTOCLOSE()
        /// ------------------------------------------------------------------------
        /// Funkcja wyłącza autozamykanie migawki po zaniku napięcia pomocniczego
        /// (włącza ruch migawki/klapy do pozycji "zamknięte").
        /// Funkcja powoduje natychmiastowe zapisanie stanu do EEPROM.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void EAUTOCLOSE(int FTHandle, ref uint Error)
        {
            // Command-only setting change. The device acknowledges but sends no data back.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, EAUTOCLOSECommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("EAUTOCLOSE: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// DAUTOCLOSE()
        /// ------------------------------------------------------------------------
        /// Funkcja włącza autozamykanie migawki po zaniku napięcia pomocniczego
        /// (wyłącza ruch migawki/klapy do pozycji "zamknięte").
        /// Funkcja powoduje natychmiastowe zapisanie stanu do EEPROM.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void DAUTOCLOSE(int FTHandle, ref uint Error)
        {
            // Command-only, like EAUTOCLOSE, with its own command byte. Retried up to six times.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, DAUTOCLOSECommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("DAUTOCLOSE: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// GAUTOCLOSE()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca informację czy migawka/klapa powróci do pozycji zamknięte
        /// po zaniku napięcia na zasilaczu pomocniczym.
        /// Zwraca false jeżeli nie ma się zamknąć
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public bool GAUTOCLOSE(int FTHandle, ref uint Error)
        {
            // Two-byte reply read like READ230: false only for a valid zero byte, so check Error
            // before trusting true.
            byte[] Buff = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GAUTOCLOSECommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if ((Error == FT_OK) && (Buff[0] == (byte)0))
                    {
                        return false;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GAUTOCLOSE: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }

            return true;
        }

        /// <summary>
        /// EPOSSAVE()
        /// ------------------------------------------------------------------------
        /// Funkcja włącza zapis EEPROM z pozycji licznika kroków w chwili naciśnięcia
        /// przycisku, stopu awaryjnego lub "zaniku napięcia na zasilaczu pomocniczym".
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void EPOSSAVE(int FTHandle, ref uint Error)
        {
            // Command-only request with both payload bytes zero.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, EPOSSAVECommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("EPOSSAVE: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// DPOSSAVE()
        /// ------------------------------------------------------------------------
        /// Funkcja wyłącza zapis EEPROM z pozycji licznika kroków w chwili naciśnięcia
        /// przycisku, stopu awaryjnego lub "zaniku napięcia na zasilaczu pomocniczym".
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void DPOSSAVE(int FTHandle, ref uint Error)
        {
            // Command-only request, the counterpart command to EPOSSAVE.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, DPOSSAVECommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("DPOSSAVE: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// GPOSSAVE()
        /// ------------------------------------------------------------------------
        /// Funkcja zwraca informację czy aktualne ustawienie licznika kroków jest
        /// zapisane w EEPROM jako stan domyślny.
        /// 
        /// Jeżeli zwraca true to tak.
        /// 
        /// Uwaga jeżeli zapisywanie licznika jest wyłączone po zmianie licznika
        /// funkcja zwróci false.
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public bool GPOSSAVE(int FTHandle, ref uint Error)
        {
            // Two-byte reply. False only for a valid zero byte; a failed exchange also returns
            // true.
            byte[] Buff = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GPOSSAVECommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if ((Error == FT_OK) && (Buff[0] == (byte)0))
                    {
                        return false;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GPOSSAVE: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return true;
        }

        /// <summary>
        /// ReadCounterExt()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta wartość licznika kroków na DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public int ReadCounterExt(int FTHandle, ref uint Error)
        {
            // Five-byte reply whose first four bytes are read by BitConverter.ToInt32 in the
            // host's byte order. Returns 0 when every attempt fails.
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadCounterCommandExt, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToInt32(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// ResetCounterExt()
        /// ------------------------------------------------------------------------
        /// Funkcja ustawia licznik na zero na DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        public void ResetCounterExt(int FTHandle, ref uint Error)
        {
            // Command-only request with zero payload.
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ResetCounterCommandExt, (byte)0,
                    (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ResetCounterExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// SetCounterMinExt()
        /// ------------------------------------------------------------------------
        /// Funkcja ustawia wartość Min licznika DCM FTHandle.
        /// 
        /// Min to wartość przekroczona której licznik będzie miał w statusie Min.
        /// 
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Min"></param>
        /// <param name="Error"></param>
        public void SetCounterMinExt(int FTHandle, int Min, ref uint Error)
        {
            // Min is split into four bytes, lowest first. Example: 100000 = 0x000186A0 sends 0xA0,
            // 0x86 in the first frame and 0x01, 0x00 in the second.
            byte Buff1 = (byte)Min;
            byte Buff2 = (byte)(Min >> 8);
            byte Buff1_Ext = (byte)(Min >> 16);
            byte Buff2_Ext = (byte)(Min >> 24);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETCOUNTERMINEXTCommand1,
                    Buff1, Buff2);
                // Both frames are sent on each attempt and their statuses are ORed, so Error is
                // FT_OK only when both succeeded. A retry resends the low half as well.
                Error = Error | Write((uint)FTHandle, SETCOUNTERMINEXTCommand2,
                    Buff1_Ext, Buff2_Ext);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetCounterMinExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// ReadCounterMinExt()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta wartość Min z DCM FTHandle.
        /// 
        /// Min to wartość przekroczona której licznik będzie miał w statusie Min.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public int ReadCounterMinExt(int FTHandle, ref uint Error)
        {
            // Four-byte signed value plus checksum, read the same way as ReadCounterExt.
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETCOUNTERMINEXTCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToInt32(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterMinExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// SetCounterMaxExt()
        /// ------------------------------------------------------------------------
        /// Funkcja ustawia wartość Max na licznikiu DCM FTHandle.
        /// 
        /// Max to wartość przekroczona której licznik będzie miał w statusie Max.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Max"></param>
        /// <param name="Error"></param>
        public void SetCounterMaxExt(int FTHandle, int Max, ref uint Error)
        {
            // Same two-frame split as SetCounterMinExt. Example: -1 sends 0xFF, 0xFF in both
            // frames.
            byte Buff1 = (byte)Max;
            byte Buff2 = (byte)(Max >> 8);
            byte Buff1_Ext = (byte)(Max >> 16);
            byte Buff2_Ext = (byte)(Max >> 24);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETCOUNTERMAXEXTCommand1, Buff1,
                    Buff2);
                // ORed status as in SetCounterMinExt: both halves must succeed within one attempt.
                Error = Error | Write((uint)FTHandle, SETCOUNTERMAXEXTCommand2,
                    Buff1_Ext, Buff2_Ext);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetCounterMaxExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// ReadCounterMaxExt()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta wartość Max z DCM FTHandle.
        /// 
        /// Max to wartość przekroczona której licznik będzie miał w statusie Max.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public int ReadCounterMaxExt(int FTHandle, ref uint Error)
        {
            // Four-byte signed reply read by BitConverter.ToInt32, or 0 after a total failure.
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETCOUNTERMAXEXTCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToInt32(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterMaxExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// SetCounterDebounceTimeExt()
        /// ------------------------------------------------------------------------
        /// Funkcja ustawia czas debouncing'u na DCM FTHandle.
        /// 
        /// DebounceTime (1-65535)
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="DebounceTime"></param>
        /// <param name="Error"></param>
        public void SetCounterDebounceTimeExt(int FTHandle,
            ushort DebounceTime, ref uint Error)
        {
            // DebounceTime goes little-endian into one frame. Example: 300 = 0x012C is sent as
            // 0x2C, 0x01.
            byte Buff1 = (byte)DebounceTime;
            byte Buff2 = (byte)(DebounceTime >> 8);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETCOUNTERDEBOUNCETIMEEXTCommand,
                    Buff1, Buff2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetCounterDebounceTimeExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// ReadCounterDebounceTimeExt()
        /// ------------------------------------------------------------------------
        /// Funkcja czyta czas debouncing'u z DCM FTHandle.
        /// 
        /// Jeżeli wystąpi błąd to w Error jest numer błędu.
        /// 
        /// Wersja 2.0              |   07 Wrzesień 2022
        /// </summary>
        /// <param name="FTHandle"></param>
        /// <param name="Error"></param>
        /// <returns></returns>
        public ushort ReadCounterDebounceTimeExt(int FTHandle, ref uint Error)
        {
            ushort Result = 0;
            // Three-byte reply decoded unsigned. Bytes 0x2C, 0x01 give 300.
            byte[] Buff = new byte[(uint)CByteNumber - 3];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle,
                    GetCounterDebounceTimeExtCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (ushort)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterDebounceTimeExt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Five-byte reply read as a signed 32-bit value in host byte order. Returns 0 when every
        /// attempt fails.
        /// </summary>
        public int ReadRotaryCounter1(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadRotaryCounter1Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToInt32(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadRotaryCounter1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Same exchange as ReadRotaryCounter1, using ReadRotaryCounter2Command.
        /// </summary>
        public int ReadRotaryCounter2(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadRotaryCounter2Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToInt32(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadRotaryCounter2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Command-only request with zero payload, retried up to six times.
        /// </summary>
        public void ResetRotaryCounter1(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ResetRotaryCounter1Command, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ResetRotaryCounter1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Counterpart of ResetRotaryCounter1 with its own command byte.
        /// </summary>
        public void ResetRotaryCounter2(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ResetRotaryCounter2Command, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ResetRotaryCounter2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Command-only request, no reply data. A final failure is logged.
        /// </summary>
        public void RotaryAutoOpen1(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, RotaryAutoOpen1Command, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("RotaryAutoOpen1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Counterpart of RotaryAutoOpen1 with its own command byte.
        /// </summary>
        public void RotaryAutoOpen2(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, RotaryAutoOpen2Command, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("RotaryAutoOpen2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Command-only request with zero payload.
        /// </summary>
        public void RotaryAutoClose1(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, RotaryAutoClose1Command, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("RotaryAutoClose1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Counterpart of RotaryAutoClose1 with its own command byte.
        /// </summary>
        public void RotaryAutoClose2(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, RotaryAutoClose2Command, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("RotaryAutoClose2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Command-only request. It returns once the device acknowledges the frame and does not
        /// wait for the command to finish.
        /// </summary>
        public void GoHome(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GoHomeCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GoHome: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Command-only request, retried like every other command until acknowledged or out of
        /// attempts.
        /// </summary>
        public void Stop(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, StopCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("Stop: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Outside the framed protocol: asks the driver to cycle the port of this handle. Not
        /// retried.
        /// </summary>
        public void FtReset(int FTHandle, ref uint Error)
        {
            Error = FT_CyclePort((uint)FTHandle);
            if (Error != FT_OK)
            {
                WriteToLog("FtReset: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Five-byte float reply, as in READHUM. Returns 0 when no attempt succeeds.
        /// </summary>
        public float ReadMainAnalog1(int FTHandle, ref uint Error)
        {
            float Result = 0;
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READMAINANALOG1Command, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READMAINANALOG1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Same exchange as ReadMainAnalog1, using READMAINANALOG2Command.
        /// </summary>
        public float ReadMainAnalog2(int FTHandle, ref uint Error)
        {
            float Result = 0;
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READMAINANALOG2Command, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READMAINANALOG2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Five-byte float reply read in host byte order.
        /// </summary>
        public float ReadPressure(int FTHandle, ref uint Error)
        {
            float Result = 0;
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READPRESSURECommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READPRESSURE: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Five-byte float reply, same decoding as ReadPressure.
        /// </summary>
        public float ReadTempIn(int FTHandle, ref uint Error)
        {
            float Result = 0;
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READTEMPINCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READTEMPIN: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Five-byte float reply with its own command byte.
        /// </summary>
        public float ReadTempOut(int FTHandle, ref uint Error)
        {
            float Result = 0;
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, READTEMPOUTCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToSingle(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("READTEMPOUT: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Command-only request with zero payload.
        /// </summary>
        public void StandByOff(int FTHandle, ref uint Error)
        {

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, STANDBYOFFCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("STANDBYOFF: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }


        }
        /// <summary>
        /// Command-only request with its own command byte.
        /// </summary>
        public void StandByOn(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, STANDBYONCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("STANDBYON: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Two-byte reply. Returns the raw state byte, or 0 when every attempt fails.
        /// </summary>
        public byte GetPowerState(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 4];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GPOWERSTATECommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GPOWERSTATE: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// The uint is split into four bytes, lowest first, and sent in two frames like
        /// SetCounterMaxExt. Example: 4000 = 0x00000FA0 sends 0xA0, 0x0F then 0x00, 0x00.
        /// </summary>
        public void SetImpPerTurn(int FTHandle, uint Max, ref uint Error)
        {
            byte Buff1 = (byte)Max;
            byte Buff2 = (byte)(Max >> 8);
            byte Buff1_Ext = (byte)(Max >> 16);
            byte Buff2_Ext = (byte)(Max >> 24);
          
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETIMPPERTURN1Command, Buff1,
                    Buff2);
                // Statuses of both frames are ORed, so the attempt counts only if both succeeded.
                Error = Error | Write((uint)FTHandle, SETIMPPERTURN2Command,
                    Buff1_Ext, Buff2_Ext);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SETIMPPERTURN: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        

        /// <summary>
        /// The value comes back as a signed int from a four-byte reply. A value above int.MaxValue
        /// stored by SetImpPerTurn reads back negative.
        /// </summary>
        public int GetImpPerTurn(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 1];
            int Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETIMPPERTURNCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = BitConverter.ToInt32(Buff, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetImpPerTurn: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Command-only request with zero payload. Only the acknowledgement is awaited.
        /// </summary>
        public void UpdateFirmware(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, UPDATEFIRMWARECommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("UpdateFirmware: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Command-only request with its own command byte.
        /// </summary>
        public void UpdateRotaryFirmwareSerial(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, UPDATEROTARYFIRMWARESERIALCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("UPDATEROTARYFIRMWARESERIAL: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Command-only request, counterpart of UpdateRotaryFirmwareSerial.
        /// </summary>
        public void UpdateRotaryFirmwareRF(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, UPDATEROTARYFIRMWARERFCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("UPDATEROTARYFIRMWARERF: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Two-byte reply. Returns the raw byte, or 0 if every attempt fails.
        /// </summary>
        public byte ReadLinkStrength(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 4];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadLinkStrengthCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadLinkStrength Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// The voltage is sent as tenths in a 16-bit little-endian value, clamped to 0 to 500.
        /// Example: 12.34 becomes 123, sent as 0x7B, 0x00.
        /// </summary>
        public void SetLowVoltageMain(int FTHandle,float voltage, ref uint Error)
        {
            byte Buff_1, Buff_2;
            // The cast truncates toward zero, so 12.39 also gives 123. The checks below override
            // the result at both ends.
            short t = (short)(voltage * 10);
            // The test uses the original voltage, so any input of 50 or more sends 500.
            if (voltage >= 50)
            {
                t = 500;
            }
            // Negative input is sent as 0.
            if (voltage < 0)
            {
                t = 0;
            }
            Buff_1 = (byte)t;
            Buff_2 = (byte)(t >> 8);
           
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetLowVoltageMainCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetLowVoltageMain: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Same tenths encoding and 0 to 500 clamp as SetLowVoltageMain, with the rotary command
        /// byte.
        /// </summary>
        public void SetLowVoltageRotary(int FTHandle, float voltage, ref uint Error)
        {
            byte Buff_1, Buff_2;
            short t = (short)(voltage * 10);
            if (voltage >= 50)
            {
                t = 500;
            }
            if (voltage < 0)
            {
                t = 0;
            }
            Buff_1 = (byte)t;
            Buff_2 = (byte)(t >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetLowVoltageRotaryCommand, Buff_1,
                    Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetLowVoltageRotary: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Reads the tenths value stored by SetLowVoltageMain as a signed little-endian short.
        /// </summary>
        public float GetLowVoltageMain(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GetLowVoltageMainCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetLowVoltageMain: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            // Divides the tenths back to volts: 123 gives 12.3. A total failure gives 0.
            return Result / 10f;
            
        }

        /// <summary>
        /// Same decoding as GetLowVoltageMain, so 500 reads back as 50.0.
        /// </summary>
        public float GetLowVoltageRotary(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GetLowVoltageRotaryCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetLowVoltageRotary: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result / 10f;
        }

        /// <summary>
        /// data is sent little-endian as is. Example: -2 = 0xFFFE goes out as 0xFE, 0xFF.
        /// </summary>
        public void SetHomeSensorPosition(int FTHandle,short data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            Buff_1 = (byte)data;
            Buff_2 = (byte)(data >> 8);
          
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetHomeSensorPositionCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetHomeSensorPosition: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Three-byte reply decoded as a signed little-endian short, matching the encoding used by
        /// SetHomeSensorPosition.
        /// </summary>
        public short GetHomeSensorPosition(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GetHomeSensorPositionCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetHomeSensorPosition: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Three-byte reply decoded as an unsigned little-endian 16-bit value. Returns 0 when every
        /// attempt fails.
        /// </summary>
        public ushort ReadStartCnt(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 3];
            ushort Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadStartCntCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (ushort)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadStartCnt: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Two-byte reply. False only for a valid zero byte; a failed exchange also yields true.
        /// </summary>
        public bool Ready(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadyCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if ((Error == FT_OK) && (Buff[0] == (byte)0))
                    {
                        return false;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("Ready: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return true;
        }

        /// <summary>
        /// The reply byte counts hundreds: byte 15 returns 1500. A failure returns 0.
        /// </summary>
        public ushort ReadStopTime(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 4];
            ushort Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GetStopTimeCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        // byte times 100 stays within 0 to 25500, so the ushort cast keeps the
                        // full value.
                        Result = (ushort)(Buff[0] * 100);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadStopTime Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// data is converted to hundreds to fit one byte. Values above 25500 become 255, and the
        /// rest are divided by 100 with truncation. Example: 1550 sends 15, which ReadStopTime
        /// reports back as 1500.
        /// </summary>
        public void SetStopTime(int FTHandle,uint data, ref uint Error)
        {
            if (data > 25500)
            {
                data = 255;
            }
            else
            {
                data = data / 100;
            }
            byte Buff_1, Buff_2;
            Buff_1 = (byte)data;
            // The same byte goes in both payload positions.
            Buff_2 = (byte)data;

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetStopTimeCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetStopTime: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// DebounceTime is sent little-endian in one frame, as in SetCounterDebounceTimeExt.
        /// </summary>
        public void SetDebounceTimeInputs(int FTHandle,ushort DebounceTime, ref uint Error)
        {
            byte Buff_1, Buff_2;
            Buff_1 = (byte)DebounceTime;
            Buff_2 = (byte)(DebounceTime >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetDebounceTimeInputsCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetDebounceTimeInputs: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Three-byte reply decoded as an unsigned little-endian 16-bit value.
        /// </summary>
        public ushort ReadDebounceTimeInputs(int FTHandle, ref uint Error)
        {
            ushort Result = 0;
            byte[] Buff = new byte[(uint)CByteNumber - 3];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle,
                    ReadDebounceTimeInputsCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (ushort)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadDebounceTimeInputs: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Command-only request, retried until acknowledged or six attempts are used.
        /// </summary>
        public void FindHome(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, FindHomeCommand, (byte)0, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("FindHome: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }


        /// <summary>
        /// The one data byte is copied into both payload positions.
        /// </summary>
        public void NegHomeSensorActiveState(int FTHandle, byte data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            Buff_1 = data;
            Buff_2 = data;

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, NegHomeSensorActiveStateCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("NegHomeSensorActiveState: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// The one data byte is copied into both payload positions.
        /// </summary>
        public void PowerOnlyAtHome(int FTHandle, byte data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            Buff_1 = data;
            Buff_2 = data;

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, PowerOnlyAtHomeCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("PowerOnlyAtHome: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Clamped to 255 so it fits one byte, then repeated in both payload positions.
        /// </summary>
        public void SetAutoCloseEvents(int FTHandle, uint data, ref uint Error)
        {
            if (data > 255)
            {
                data = 255;
            }
            byte Buff_1, Buff_2;
            Buff_1 = (byte)data;
            Buff_2 = (byte)data;

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetAutoCloseEventsCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetAutoCloseEvents: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Two-byte reply whose first byte is returned, or 0 if every attempt fails.
        /// </summary>
        public byte GetAutoCloseEvents(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 4];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GetAutoCloseEventsCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetAutoCloseEvents: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Clamped to 255 and sent in both payload positions. Example: 300 is sent as 255.
        /// </summary>
        public void SetAutoCloseTime(int FTHandle, uint data, ref uint Error)
        {
            if (data > 255)
            {
                data = 255;
            }
            byte Buff_1, Buff_2;
            Buff_1 = (byte)data;
            Buff_2 = (byte)data;

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetAutoCloseTimeCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetAutoCloseTime: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetAutoCloseTime(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 4];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GetAutoCloseTimeCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetAutoCloseTime: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Clamped to 255 and sent in both payload positions, like SetAutoCloseEvents.
        /// </summary>
        public void SetShutterConfig(int FTHandle, uint data, ref uint Error)
        {
            if (data > 255)
            {
                data = 255;
            }
            byte Buff_1, Buff_2;
            Buff_1 = (byte)data;
            Buff_2 = (byte)data;

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetShutterConfigCommand,
                    Buff_1, Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetShutterConfig: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }


        /// <summary>
        /// Two-byte reply whose first byte is returned, or 0 on total failure.
        /// </summary>
        public byte GetShutterConfig(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[(uint)CByteNumber - 4];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GetShutterConfigCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetShutterConfig: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }

        /// <summary>
        /// Same byte-to-decimal mapping as ReadVersionFirmware, using the rotary command.
        /// </summary>
        public double ReadVersionFirmwareRotary(int FTHandle, ref uint Error)
        {
            double Result = 0;
            byte[] Buff = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadVersionFirmwareRotaryCommand, (byte)0,
                    (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Convert.ToDouble(Buff[0] - 1) / 10 + 1;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadVersionFirmwareRotary: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Two-byte reply. Returns the mode byte, or 0 if every attempt fails.
        /// </summary>
        public byte ReadCommunicationMode(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result=0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadCommunicationModeCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCommunicationMode Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// mode goes in the first payload byte, and the second is zero.
        /// </summary>
        public void WriteCommunicationMode(int FTHandle,byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, WriteCommunicationModeCommand,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog(" WriteCommunicationMode: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// mode goes in the first payload byte, and the second is zero.
        /// </summary>
        public void SetTherm1mode(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM1MODECommand,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm1mode: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Same single-byte frame layout as SetTherm1mode, using SETTHERM1OUT1Command.
        /// </summary>
        public void SetTherm1out1(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM1OUT1Command,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog(" SetTherm1out1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Single-byte frame layout using SETTHERM1OUT2Command.
        /// </summary>
        public void SetTherm1out2(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM1OUT2Command,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm1out2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// data is sent in hundredths as a signed little-endian short. Example: 21.5 becomes 2150 =
        /// 0x0866, sent as 0x66, 0x08. The scaled value must fit a short, so data should lie
        /// between -327.68 and 327.67.
        /// </summary>
        public void SetTherm1Hist(int FTHandle, float data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            short t = (short)(data * 100);
            Buff_1 = (byte)t;
            Buff_2 = (byte)(t >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM1HISTCommand, Buff_1,
                    Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm1Hist: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Same hundredths encoding as SetTherm1Hist. Example: -0.5 becomes -50 = 0xFFCE, sent as
        /// 0xCE, 0xFF.
        /// </summary>
        public void SetTherm1Val(int FTHandle, float data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            short t = (short)(data * 100);
            Buff_1 = (byte)t;
            Buff_2 = (byte)(t >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM1VALCommand, Buff_1,
                    Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm1Val: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetTherm1mode(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM1MODECommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm1mode: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned, or 0 on total failure.
        /// </summary>
        public byte GetTherm1out1(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM1OUT1Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm1out1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetTherm1out2(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM1OUT2Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm1out2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Three-byte reply decoded as a signed short of hundredths.
        /// </summary>
        public float GetTherm1Hist(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM1HISTCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm1Hist: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            // Divided by 100 to undo the setter's scaling: 2150 gives 21.5.
            return Result / 100f;
        }
        /// <summary>
        /// Same decoding as GetTherm1Hist, so 0xCE, 0xFF gives -50 and returns -0.5.
        /// </summary>
        public float GetTherm1Val(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM1VALCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm1Val: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result / 100f;
        }
        /// <summary>
        /// Same single-byte layout as SetTherm1mode, using the second set of commands.
        /// </summary>
        public void SetTherm2mode(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM2MODECommand,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm2mode: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// mode in the first payload byte, with the second zero.
        /// </summary>
        public void SetTherm2out1(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM2OUT1Command,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog(" SetTherm2out1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// mode in the first payload byte, with the second zero.
        /// </summary>
        public void SetTherm2out2(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM2OUT2Command,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm2out2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Hundredths encoding as in SetTherm1Hist.
        /// </summary>
        public void SetTherm2Hist(int FTHandle, float data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            short t = (short)(data * 100);
            Buff_1 = (byte)t;
            Buff_2 = (byte)(t >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM2HISTCommand, Buff_1,
                    Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm2Hist: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Hundredths encoding as in SetTherm1Val.
        /// </summary>
        public void SetTherm2Val(int FTHandle, float data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            short t = (short)(data * 100);
            Buff_1 = (byte)t;
            Buff_2 = (byte)(t >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM2VALCommand, Buff_1,
                    Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm2Val: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetTherm2mode(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM2MODECommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm2mode: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetTherm2out1(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM2OUT1Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm2out1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetTherm2out2(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM2OUT2Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm2out2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Signed short of hundredths, divided by 100 on return.
        /// </summary>
        public float GetTherm2Hist(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM2HISTCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm2Hist: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result / 100f;
        }
        /// <summary>
        /// Signed short of hundredths, divided by 100 on return. Returns 0 when no attempt
        /// succeeds.
        /// </summary>
        public float GetTherm2Val(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM2VALCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm2Val: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result / 100f;
        }

        /// <summary>
        /// Same single-byte layout as SetTherm1mode, using the third set of commands.
        /// </summary>
        public void SetTherm3mode(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM3MODECommand,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm3mode: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// mode in the first payload byte, with the second zero.
        /// </summary>
        public void SetTherm3out1(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM3OUT1Command,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog(" SetTherm3out1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// mode in the first payload byte, with the second zero.
        /// </summary>
        public void SetTherm3out2(int FTHandle, byte mode, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM3OUT2Command,
                    mode, (byte)0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm3out2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Hundredths encoding as in SetTherm1Hist, so data must fit the short range after scaling.
        /// </summary>
        public void SetTherm3Hist(int FTHandle, float data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            short t = (short)(data * 100);
            Buff_1 = (byte)t;
            Buff_2 = (byte)(t >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM3HISTCommand, Buff_1,
                    Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm3Hist: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }

        /// <summary>
        /// Hundredths encoding as in SetTherm1Val.
        /// </summary>
        public void SetTherm3Val(int FTHandle, float data, ref uint Error)
        {
            byte Buff_1, Buff_2;
            short t = (short)(data * 100);
            Buff_1 = (byte)t;
            Buff_2 = (byte)(t >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SETTHERM3VALCommand, Buff_1,
                    Buff_2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetTherm3Val: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetTherm3mode(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM3MODECommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm3mode: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetTherm3out1(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM3OUT1Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm3out1: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Two-byte reply whose first byte is returned.
        /// </summary>
        public byte GetTherm3out2(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[2];
            byte Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM3OUT2Command, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm3out2: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result;
        }
        /// <summary>
        /// Signed short of hundredths, divided by 100 on return.
        /// </summary>
        public float GetTherm3Hist(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM3HISTCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm3Hist: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result / 100f;
        }
        /// <summary>
        /// Signed short of hundredths, divided by 100 on return. A total failure gives 0.
        /// </summary>
        public float GetTherm3Val(int FTHandle, ref uint Error)
        {
            byte[] Buff = new byte[3];
            short Result = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, GETTHERM3VALCommand, (byte)0, (byte)0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref Buff);
                    if (Error == FT_OK)
                    {
                        Result = (short)(Buff[1] << 8);
                        Result += Buff[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GetTherm3Val: Wystąpił błąd numer: " + Error.ToString(), Error.ToString());
            }
            return Result / 100f;
        }



        #endregion

        #region Zmienne string


        
        /// <summary>
        /// Message from the most recent WriteToLog call. It stays empty until the first logged
        /// failure and is overwritten by each later one.
        /// </summary>
        private string m_error_info = "";
        /// <summary>
        /// The public setter lets a caller clear or replace the last message between calls.
        /// </summary>
        public string ErrorInfo
        {
            set { m_error_info = value; }
            get { return (m_error_info); }
        }
        /// <summary>
        /// Status code of the most recent logged failure, kept as text.
        /// </summary>
        private string m_error_num = "";
        public string ErrorNum
        {
            set { m_error_num = value; }
            get { return (m_error_num); }
        }

        /// <summary>
        /// Records a failure. It always updates ErrorInfo and ErrorNum. It appends a timestamped
        /// line to DCM.log in the current working directory only if that file already exists, since
        /// nothing here creates it. Error_Num is stored in ErrorNum but not written to the file.
        /// </summary>
        private void WriteToLog(String Message, String Error_Num)
        {
            ErrorInfo = Message;
            ErrorNum = Error_Num;
            if (File.Exists("DCM.log"))
            {
                FileInfo f1 = new FileInfo("DCM.log");
                // Over 10485760 bytes (10 MiB) the file is emptied before the new line is written,
                // so the log restarts instead of growing without bound.
                if (f1.Length > 10485760)
                {
                    // Opening with FileMode.Truncate empties the existing file, and closing it at
                    // once releases the file before AppendAllText reopens it.
                    FileStream fs = new FileStream("DCM.log",FileMode.Truncate);
                    fs.Close();
                    File.AppendAllText("DCM.log", DateTime.Now.ToString() + " " + Message + System.Environment.NewLine);
                }
                else
                {
                    File.AppendAllText("DCM.log", DateTime.Now.ToString() + " " + Message + System.Environment.NewLine);
                }
            }
        }


        #endregion
    }
}
