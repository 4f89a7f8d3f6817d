/*
 * Drives a USB I/O card through the FTDI D2XX driver (ftd2xx.dll) for digital lines, relays,
 * analog inputs and outputs, a counter and stepper rotation. Every command is a 6-byte frame built
 * by Write: two header bytes, a command, two data bytes and an XOR checksum. The card answers each
 * frame with one acknowledge byte, and read commands then send a data reply that Read checks
 * against its checksum. The caller's order is FindDevices to get serial numbers, then OpenDevices
 * to get a handle, then any command methods with that handle, then CloseDevice. The public methods
 * retry up to 16 times, report the last status through a ref Error value and append failures to
 * DCM.log.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections.Generic;

namespace DCMlib_10
{
    /// <summary>
    /// Holds no per-device state: every public command takes the integer handle returned by
    /// OpenDevices, so one instance can serve several open cards.
    /// </summary>
    public class DCMClass_10
    {
        //stałe użyte w wywołaniach do ftd2xx.dll
        private const uint FT_LIST_NUMBER_ONLY = 0x80000000;
        private const uint FT_LIST_BY_INDEX = 0x40000000;
        private const uint FT_LIST_ALL = 0x20000000;
        private const ushort FT_FLOW_NONE = 0x0000;
        private const uint FT_OK = 0x00000000;
        private const uint FT_READ_TIMEOUT = 19;
        private const uint FT_WRITE_TIMEOUT = 20;
        private const uint FT_AUTHORISATION_ERROR = 21;
        private const uint FT_CHECKSUM_ERROR = 22;
        private const uint FT_OPEN_BY_SERIAL_NUMBER = 0x00000001;
        private const uint FT_PURGE_TX = 2;
        //dodatkowe headery dla ramki
        private const byte HeaderA = 0x44;
        /// <summary>
        /// HeaderA and HeaderB fill bytes 0 and 1 of every outgoing frame and also feed its
        /// checksum.
        /// </summary>
        private const byte HeaderB = 0x43;
        //stałe funkcyjne karty DCM
        private const byte AuthorisationCommand = 0x01;
        /// <summary>
        /// AuthorisationKey is never sent: it is the data byte Authorisation expects back from the
        /// card, so sharing its value with WriteAllDigitalCommand does not clash.
        /// </summary>
        private const byte AuthorisationKey = 0x02;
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

        /// <summary>
        /// D2XX timeouts are in milliseconds, so an FT_Read waits up to 50 ms and an FT_Write up to
        /// 16 ms before returning fewer bytes than asked for.
        /// </summary>
        private const uint CReadTimeout = 50;
        private const uint CWriteTimeout = 16;
        private const uint CBaudRate = 9600;
        /// <summary>
        /// Passed straight to FT_SetDivisor in ConnectionSettings, which sets the serial rate.
        /// </summary>
        private const ushort CDivisor = 3;
        private const byte CWordLength = 8;
        private const byte CStopBits = 0x00;
        private const byte CParity = 0x00;
        /// <summary>
        /// Length of every outgoing frame: two headers, command, two data bytes and checksum.
        /// </summary>
        private const byte CByteNumber = 6;
        private const uint CDeadmanTimeout = 2;
        private const byte CLatencyTimer = 0x10;
        /// <summary>
        /// Number of full command attempts (16) each public method and Authorisation make before
        /// giving up; the low-level Write and Read loops use their own count of 2.
        /// </summary>
        private const byte CIterationJ = 0x10;
        private const byte CIterationI = 0x02;

        /// <summary>
        /// Returned by ReadVersionDll; the firmware version comes from the card through
        /// ReadVersionFirmware.
        /// </summary>
        private const double CVersion = 1.1;

        /// <summary>
        /// Handles are passed to the driver as uint while the public API exposes them as int, so
        /// each public method casts the handle back before calling in.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_OpenEx(void* pSerialNumber, uint Flags, ref uint FTHandle);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_Close(uint FTHandle);
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_ListDevices(void* pNumDevices, void* Arg, uint Flags);
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_ListDevices(uint IndexDevice, void* pSerialNumber, uint Flags);
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_Write(uint FTHandle, void* Buffer, uint BytesToWrite, ref uint BytesWritten);
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_Read(uint FTHandle, void* Buffer, uint BytesToRead, ref uint BytesReturned);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetTimeouts(uint FTHandle, uint ReadTimeout, uint WriteTimeout);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetDivisor(uint FTHandle, ushort Divisor);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetDataCharacteristics(uint FTHandle, byte WordLength, byte StopBits, byte Parity);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetFlowControl(uint FTHandle, ushort FlowControl, byte Xon, byte Xoff);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_Purge(uint FTHandle, uint Mask);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_GetStatus(uint FTHandle, ref uint AmountInRxQueue, ref uint AmountInTxQueue, ref uint EventStatus);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetUSBParameters(uint FTHandle, uint InTransferSize, uint OutTransferSize);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_ResetDevice(uint FTHandle);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetChars(uint ftHandle, byte uEventCh, byte uEventChEn, byte uErrorCh, byte uErrorChEn);
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetLatencyTimer(uint ftHandle, byte Timer);

        private System.Text.ASCIIEncoding enc = new System.Text.ASCIIEncoding();

        ///////////////////////////////PRYWATNE METODY/////////////////////////////////
        private uint ConnectionSettings(int FTHandle)
        {
            uint Error = FT_ResetDevice((uint)FTHandle);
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
                            Error = FT_SetDataCharacteristics((uint)FTHandle, CWordLength, CStopBits, CParity);
                            if (Error == FT_OK)
                            {
                                Error = FT_SetTimeouts((uint)FTHandle, CReadTimeout, CWriteTimeout);
                                if (Error == FT_OK)
                                {
                                    Error = FT_SetFlowControl((uint)FTHandle, FT_FLOW_NONE, 0x01, 0x02);
                                    if (Error == FT_OK)
                                    {
                                        Error = FT_SetChars((uint)FTHandle, 0x00, 0x00, 0x00, 0x00);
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
        /// Drains stale bytes before a new command so the next acknowledge and reply are not mixed
        /// with leftovers: FT_GetStatus gives the receive and transmit queue counts, pending input
        /// is read into a scratch buffer and discarded, and pending output is purged. Returns the
        /// status of the last status or read call; the purge result is not checked.
        /// </summary>
        private unsafe uint ClearQueue(uint FTHandle)
        {
            uint Error;
            uint Read = 0;
            uint Write = 0;
            uint Event = 0;
            Error = FT_GetStatus(FTHandle, ref Read, ref Write, ref Event);
            if (Read != 0)
            {
                UInt32 BytesReturned = 0;
                byte[] Buffer = new byte[Read];
                fixed (byte* pAux = Buffer)
                {
                    // Two read attempts at most; each call fills the scratch buffer from its start
                    // again.
                    sbyte i = 2;
                    do
                    {
                        Error = FT_Read(FTHandle, pAux, Read, ref BytesReturned);
                        i--;
                    } while ((Error == FT_OK) && (BytesReturned != Read) && (i > 0));
                }
            }
            if (Write != 0)
            {
                FT_Purge(FTHandle, FT_PURGE_TX);
            }
            return Error;
        }

        /// <summary>
        /// XORs every byte except the last, so the same routine builds an outgoing checksum (frame
        /// bytes 0 to 4 go into byte 5) and checks a reply (data bytes against the final byte).
        /// Example: bytes 0x44, 0x43, 0x08, 0x00, 0x00 give 0x44^0x43 = 0x07, then ^0x08 = 0x0F. A
        /// 2-byte reply has one data byte, so its checksum is that byte itself.
        /// </summary>
        private byte Checksum(byte[] cbuf)
        {
            byte Check = cbuf[0];
            if (cbuf.Length == 2)
            {
                return cbuf[0];
            }
            else
            {
                for (int i = 1; i < (cbuf.Length - 1); i++)
                {
                    Check ^= cbuf[i];
                }
                return Check;
            }
        }

        /// <summary>
        /// Sends one command frame and waits for the card's 1-byte acknowledge. ClearQueue runs
        /// first, so leftovers from an earlier exchange cannot be taken for this acknowledge. A
        /// frame still short after two write attempts yields FT_WRITE_TIMEOUT; a missing
        /// acknowledge yields FT_READ_TIMEOUT. When the caller expects data, it must call Read
        /// right after this, because the data reply follows the acknowledge byte.
        /// </summary>
        private unsafe uint Write(uint FTHandle, byte Command, byte Buff1, byte Buff2)
        {
            uint Error = FT_OK;
            uint BytesToWrite = CByteNumber;
            uint BytesWritten = 0;
            BytesWritten = 0;
            byte[] cbuf = new byte[BytesToWrite];
            cbuf[0] = HeaderA;
            cbuf[1] = HeaderB;
            cbuf[2] = Command;
            cbuf[3] = Buff1;
            cbuf[4] = Buff2;
            // Computed over cbuf[0..4] while cbuf[5] is still zero; Checksum skips the last byte
            // anyway.
            cbuf[5] = Checksum(cbuf);
            fixed (byte* pAux = cbuf)
            {
                ClearQueue(FTHandle);
                sbyte i = 2;
                do
                {
                    Error = FT_Write(FTHandle, pAux, BytesToWrite, ref BytesWritten);
                    i--;
                } while ((Error == FT_OK) && (BytesToWrite != BytesWritten) && (i > 0));
                if ((Error == FT_OK) && (BytesToWrite != BytesWritten))
                {
                    Error = FT_WRITE_TIMEOUT;
                }
                else if (Error == FT_OK)
                {
                    uint BytesToReturn = 1;
                    cbuf = new byte[BytesToReturn];
                    uint BytesReturned;
                    fixed (byte* pAux1 = cbuf)
                    {
                        i = 2;
                        do
                        {
                            BytesReturned = 0;
                            Error = FT_Read(FTHandle, pAux1, BytesToReturn, ref BytesReturned);
                            i--;
                        } while ((Error == FT_OK) && (BytesToReturn != BytesReturned) && (i > 0));
                    }
                    if ((Error == FT_OK) && (BytesToReturn != BytesReturned))
                    {
                        Error = FT_READ_TIMEOUT;
                    }
                    else if (cbuf[0] != 0)
                    {
                        // A nonzero acknowledge becomes its value plus 30 as the returned status,
                        // so an acknowledge of 5 is reported as 35.
                        Error = Convert.ToUInt32(cbuf[0] + 30);
                    }
                }
            }
            return Error;
        }

        /// <summary>
        /// Reads exactly cbuf.Length bytes, which is the data plus one trailing checksum byte, in
        /// up to two attempts, each writing from the start of the buffer. Returns FT_READ_TIMEOUT
        /// when fewer bytes arrive and FT_CHECKSUM_ERROR when the last byte differs from the XOR of
        /// the others. The buffer is filled in place, and its length picks the reply size: 2 for
        /// one data byte, 3 for a 16-bit value, 5 for four bytes.
        /// </summary>
        private unsafe uint Read(uint FTHandle, ref byte[] cbuf)
        {
            uint Error = FT_OK;
            uint BytesToRead = (uint)cbuf.Length;
            uint BytesReturned = 0;
            sbyte i = 2;
            fixed (byte* pAux = cbuf)
            {
                do
                {
                    BytesReturned = 0;
                    Error = FT_Read(FTHandle, pAux, BytesToRead, ref BytesReturned);
                    i--;
                } while ((Error == FT_OK) && (BytesToRead != BytesReturned) && (i > 0));
            }
            if ((Error == FT_OK) && (BytesToRead != BytesReturned))
            {
                Error = FT_READ_TIMEOUT;
            }
            else if ((Error == FT_OK) && (cbuf[cbuf.Length - 1] != Checksum(cbuf)))
            {
                Error = FT_CHECKSUM_ERROR;
            }
            return Error;
        }

        /// <summary>
        /// Handshake proving the device on this handle is a card that speaks this protocol: sends
        /// AuthorisationCommand and expects a 2-byte reply whose data byte equals AuthorisationKey.
        /// A wrong key, a transfer error or a checksum error starts a new round, up to 16 rounds,
        /// and the last round's status is returned.
        /// </summary>
        private uint Authorisation(uint FTHandle)
        {
            uint Error;
            byte[] cbuf = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write(FTHandle, AuthorisationCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read(FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        if (cbuf[0] == AuthorisationKey)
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
            } while (Error != FT_OK && i > 0);
            return Error;
        }

        //////////////////////////////PUBLICZNE METODY/////////////////////////////////
        public unsafe int FindDevices(ref byte[][] TDevices, ref uint Error)
        {
            var DevicesMacStack = new Stack<byte[]>();
            uint DevicesNumber = 0;
            void* pAux = &DevicesNumber;
            // Count-only query: the driver writes the number of attached devices into
            // DevicesNumber.
            Error = FT_ListDevices(pAux, null, FT_LIST_NUMBER_ONLY);
            if ((Error == FT_OK) && (DevicesNumber > 0))
            {
                for (uint i = 0; i < DevicesNumber; i++)
                {
                    // The serial number comes back as a null-terminated string in this buffer,
                    // which FT_OpenEx then reads directly.
                    byte[] buffer = new byte[64]; //SN = 16b, Description = 64b
                    fixed (byte* pBuffer = buffer)
                    {
                        Error = FT_ListDevices(i, pBuffer, (FT_LIST_BY_INDEX | FT_OPEN_BY_SERIAL_NUMBER));
                        if (Error == FT_OK)
                        {
                            uint FTHandle = 0;
                            Error = FT_OpenEx(pBuffer, FT_OPEN_BY_SERIAL_NUMBER, ref FTHandle);
                            if (Error == FT_OK)
                            {
                                Error = ConnectionSettings((int)FTHandle);
                                if (Error == FT_OK)
                                {
                                    Error = Authorisation(FTHandle);
                                    if (Error == FT_OK)
                                    {
                                        DevicesMacStack.Push(buffer);
                                    }
                                }
                                // The probe handle is closed whether or not configuration and
                                // authorisation succeeded; callers open the device again with
                                // OpenDevices.
                                FT_Close(FTHandle);
                            }
                        }
                    }
                }
                // Popping the stack fills TDevices in reverse discovery order: the device found
                // last is at index 0.
                DevicesNumber = (uint)DevicesMacStack.Count;
                TDevices = new byte[DevicesNumber][];
                for (int j = 0; j < DevicesNumber; j++)
                {
                    TDevices[j] = DevicesMacStack.Pop();
                }
            }
            if (Error != FT_OK)
            {
                WriteToLog("FindDevices: Wystąpił błąd numer: " + Error.ToString());
            }
            return (int)DevicesNumber;
        }

        /// <summary>
        /// Repeats the authorisation handshake on an already open handle to check the card still
        /// answers; true only when it succeeds.
        /// </summary>
        public bool ConnectionTest(int FTHandle, ref uint Error)
        {
            Error = Authorisation((uint)FTHandle);
            if (Error == FT_OK) return true;
            WriteToLog("ConnectionTest: Wystąpił błąd numer: " + Error.ToString());
            return false;
        }


        /// <summary>
        /// Opens the device whose null-terminated serial number is in sSerialNumber and applies
        /// ConnectionSettings. Returns -1 only when the open itself fails. When the open succeeds
        /// the handle is returned even if configuration failed, and Error then holds the
        /// ConnectionSettings status, so callers must check Error as well as the handle.
        /// </summary>
        public unsafe int OpenDevices(ref byte[] sSerialNumber, ref uint Error)
        {
            UInt32 ftHandle = 0;
            fixed (byte* pAux = sSerialNumber)
            {
                Error = FT_OpenEx(pAux, FT_OPEN_BY_SERIAL_NUMBER, ref ftHandle);
            }
            if (Error == FT_OK)
            {
                Error = ConnectionSettings((int)ftHandle);
                return (int)ftHandle;
            }
            else
            {
                WriteToLog("OpenDevices: Wystąpił błąd numer: " + Error.ToString());
                return -1;
            }
        }

        public void CloseDevice(int FTHandle, ref uint Error)
        {
            Error = FT_Close((uint)FTHandle);
            if (Error != FT_OK)
            {
                WriteToLog("CloseDevice: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Sends Data as the byte for all digital outputs at once, retrying the whole exchange up
        /// to 16 times until the card acknowledges with 0.
        /// </summary>
        public void WriteAllDigital(int FTHandle, byte Data, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, WriteAllDigitalCommand, Data, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("WriteAllDigital: Wystąpił błąd numer: " + Error.ToString());
            }
        }


        /// <summary>
        /// Same exchange as WriteAllDigital, with the relay command: Data carries the relay states
        /// as one byte.
        /// </summary>
        public void WriteAllRelays(int FTHandle, byte Data, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, WriteAllRelaysCommand, Data, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("WriteAllRelays: Wystąpił błąd numer: " + Error.ToString());
            }
        }


        /// <summary>
        /// Channel is 1-based for callers and sent 0-based, so channel 1 goes out as 0. In the
        /// default unchecked context a Channel of 0 wraps to 255.
        /// </summary>
        public void ClearDigitalChannel(int FTHandle, byte Channel, ref uint Error)
        {
            Channel -= 1;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ClearDigitalChannelCommand, Channel, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ClearDigitalChannel: Wystąpił błąd numer: " + Error.ToString());
            }
        }


        /// <summary>
        /// Same 1-based to 0-based conversion as ClearDigitalChannel, applied to a relay number.
        /// </summary>
        public void ClearRelay(int FTHandle, byte Channel, ref uint Error)
        {
            Channel -= 1;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ClearRelayCommand, Channel, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ClearRelay: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Command with both data bytes zero; the card's acknowledge is the only reply.
        /// </summary>
        public void ClearAllDigital(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ClearAllDigitalCommand, 0, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ClearAllDigital: Wystąpił błąd numer: " + Error.ToString());
            }
        }


        /// <summary>
        /// Sends a 0-based channel number: channel 3 is sent as 2.
        /// </summary>
        public void SetDigitalChannel(int FTHandle, byte Channel, ref uint Error)
        {
            Channel -= 1;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetDigitalChannelCommand, Channel, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetDigitalChannel: Wystąpił błąd numer: " + Error.ToString());
            }
        }


        /// <summary>
        /// Same as SetDigitalChannel but with the relay command; Channel is converted from 1-based.
        /// </summary>
        public void SetRelay(int FTHandle, byte Channel, ref uint Error)
        {
            Channel -= 1;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetRelayCommand, Channel, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetRelay: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Sets every digital output in one command; no data bytes are used.
        /// </summary>
        public void SetAllDigital(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetAllDigitalCommand, 0, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetAllDigital: Wystąpił błąd numer: " + Error.ToString());
            }
        }


        /// <summary>
        /// Sends the 0-based channel, then reads a 2-byte reply whose data byte is 0 when the line
        /// is low. A valid zero reply returns false at once; a nonzero data byte ends the loop and
        /// returns true.
        /// </summary>
        public bool ReadDigitalChannel(int FTHandle, byte Channel, ref uint Error)
        {
            Channel -= 1;
            byte[] i1 = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadDigitalChannelCommand, Channel, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref i1);
                    if ((Error == FT_OK) && (i1[0] == 0)) return false;
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadDigitalChannel: Wystąpił błąd numer: " + Error.ToString());
            }
            return true;
        }


        /// <summary>
        /// Reads a 5-byte reply and assembles its four data bytes little-endian into one value.
        /// Example: bytes 0x01, 0x02, 0x03, 0x04 give 0x04030201.
        /// </summary>
        public uint ReadAllDigital(int FTHandle, ref uint Error)
        {
            byte[] cbuf = new byte[5];
            uint p1 = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadAllDigitalCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        p1 = Convert.ToUInt32(cbuf[3]) << 24;
                        p1 += Convert.ToUInt32(cbuf[2]) << 16;
                        p1 += Convert.ToUInt32(cbuf[1]) << 8;
                        p1 += cbuf[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadAllDigital: Wystąpił błąd numer: " + Error.ToString());
            }
            return p1;
        }


        /// <summary>
        /// Unlike the digital methods, Channel is sent as given, with no 1-based conversion. The
        /// 3-byte reply is a little-endian 16-bit value plus checksum, assembled into a short: low
        /// byte 0x01 and high byte 0x02 give 0x0201 = 513, while 0xFF, 0xFF give (short)0xFF00 =
        /// -256, then +255 = -1.
        /// </summary>
        public short ReadAnalogChannel(int FTHandle, byte Channel, ref uint Error)
        {
            byte[] i1 = new byte[3];
            short p1 = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadAnalogChannelCommand, Channel, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref i1);
                    if (Error == FT_OK)
                    {
                        p1 = (short)(i1[1] << 8);
                        p1 += i1[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadAnalogChannel: Wystąpił błąd numer: " + Error.ToString());
            }
            return p1;
        }

        /// <summary>
        /// One command returns both analog inputs: a 5-byte reply with two little-endian 16-bit
        /// values followed by the checksum. Data1 and Data2 are only written after a reply passes
        /// its checksum, so after a total failure they keep the caller's values.
        /// </summary>
        public void ReadAllAnalog(int FTHandle, ref short Data1, ref short Data2, ref uint Error)
        {
            byte[] i1 = new byte[5];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadAllAnalogCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref i1);
                    if (Error == FT_OK)
                    {
                        Data1 = (short)(i1[1] << 8);
                        Data1 += i1[0];
                        Data2 = (short)(i1[3] << 8);
                        Data2 += i1[2];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadAllAnalog: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Splits Data into a low byte and a high byte, so 300 is sent as 0x2C then 0x01, and picks
        /// the command by channel: 1 and 2 each have their own command. For any other channel no
        /// frame is sent and Error keeps the value it had on entry.
        /// </summary>
        public void OutputAnalogChannel(int FTHandle, byte Channel, short Data, ref uint Error)
        {
            int i = CIterationJ;
            byte Data1 = (byte)Data;
            byte Data2 = (byte)(Data >> 8);
            do
            {
                if (Channel == 1)
                {
                    Error = Write((uint)FTHandle, OutputAnalogChannel1Command, Data1, Data2);
                }
                if (Channel == 2)
                {
                    Error = Write((uint)FTHandle, OutputAnalogChannel2Command, Data1, Data2);
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("OutputAnalogChannel: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Writes channel 1 and then, only when that succeeded, channel 2; each call makes its own
        /// 16 attempts. A failure is logged both by OutputAnalogChannel and here.
        /// </summary>
        public void OutputAllAnalog(int FTHandle, short Data1, short Data2, ref uint Error)
        {
            OutputAnalogChannel(FTHandle, 1, Data1, ref Error);
            if (Error == FT_OK)
            {
                OutputAnalogChannel(FTHandle, 2, Data2, ref Error);
            }
            if (Error != FT_OK)
            {
                WriteToLog("OutputAllAnalog: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Channel is sent unchanged, as ReadAnalogChannel does, without the 1-based conversion the
        /// digital and relay methods apply.
        /// </summary>
        public void ClearAnalogChannel(int FTHandle, byte Channel, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ClearAnalogChannelCommand, Channel, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ClearAnalogChannel: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Single command with both data bytes zero; success means only that the card acknowledged
        /// it.
        /// </summary>
        public void ClearAllAnalog(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ClearAllAnalogCommand, 0, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ClearAllAnalog: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Same as ClearAnalogChannel except for the command byte; Channel is not converted from
        /// 1-based.
        /// </summary>
        public void SetAnalogChannel(int FTHandle, byte Channel, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetAnalogChannelCommand, Channel, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetAnalogChannel: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Both data bytes are zero; the command byte alone selects the action.
        /// </summary>
        public void SetAllAnalog(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetAllAnalogCommand, 0, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetAllAnalog: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Acknowledge-only command; no data reply is read.
        /// </summary>
        public void ResetCounter(int FTHandle, ref uint Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ResetCounterCommand, 0, 0);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ResetCounter: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Same 3-byte little-endian reply handling as ReadAnalogChannel, so counter values at or
        /// above 0x8000 come back negative.
        /// </summary>
        public short ReadCounter(int FTHandle, ref uint Error)
        {
            byte[] i1 = new byte[3];
            short p1 = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadCounterCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref i1);
                    if (Error == FT_OK)
                    {
                        p1 = (short)(i1[1] << 8);
                        p1 += i1[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounter: Wystąpił błąd numer: " + Error.ToString());
            }
            return p1;
        }

        /// <summary>
        /// DebounceTime goes out low byte first; 1000 becomes 0xE8 then 0x03.
        /// </summary>
        public void SetCounterDebounceTime(int FTHandle, ushort DebounceTime, ref uint Error)
        {
            byte Data1 = (byte)DebounceTime;
            byte Data2 = (byte)(DebounceTime >> 8);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetCounterDebounceTimeCommand, Data1, Data2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetCounterDebounceTime: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Step is sent low byte first, so up to 65535 steps fit in one command; the method returns
        /// once the card acknowledges the frame.
        /// </summary>
        public void CCWRotation(int FTHandle, ushort Step, ref uint Error)
        {
            byte Data1 = (byte)Step;
            byte Data2 = (byte)(Step >> 8);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, CCWRotationCommand, Data1, Data2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("CCWRotation: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Mirrors CCWRotation with the other direction command.
        /// </summary>
        public void CWRotation(int FTHandle, ushort Step, ref uint Error)
        {
            byte Data1 = (byte)Step;
            byte Data2 = (byte)(Step >> 8);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, CWRotationCommand, Data1, Data2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("CWRotation: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Max is split low byte then high byte; because &gt;&gt; on a negative short keeps the
        /// sign, -1 goes out as 0xFF, 0xFF.
        /// </summary>
        public void SetCounterMax(int FTHandle, short Max, ref uint Error)
        {
            byte Data1 = (byte)Max;
            byte Data2 = (byte)(Max >> 8);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetCounterMaxCommand, Data1, Data2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetCounterMax: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Reads the limit written by SetCounterMax through the same 16-bit little-endian reply
        /// format.
        /// </summary>
        public short ReadCounterMax(int FTHandle, ref uint Error)
        {
            byte[] i1 = new byte[3];
            short p1 = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadCounterMaxCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref i1);
                    if (Error == FT_OK)
                    {
                        p1 = (short)(i1[1] << 8);
                        p1 += i1[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterMax: Wystąpił błąd numer: " + Error.ToString());
            }
            return p1;
        }

        /// <summary>
        /// Same exchange as ReadCounterMax, using the minimum-value command.
        /// </summary>
        public short ReadCounterMin(int FTHandle, ref uint Error)
        {
            byte[] i1 = new byte[3];
            short p1 = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadCounterMinCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref i1);
                    if (Error == FT_OK)
                    {
                        p1 = (short)(i1[1] << 8);
                        p1 += i1[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterMin: Wystąpił błąd numer: " + Error.ToString());
            }
            return p1;
        }

        /// <summary>
        /// Same byte split as SetCounterMax.
        /// </summary>
        public void SetCounterMin(int FTHandle, short Min, ref uint Error)
        {
            byte Data1 = (byte)Min;
            byte Data2 = (byte)(Min >> 8);
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, SetCounterMinCommand, Data1, Data2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("SetCounterMin: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        public double ReadVersionDll()
        {
            return CVersion;
        }

        /// <summary>
        /// Turns the single firmware data byte into a version as (byte - 1) / 10 + 1: a byte of 12
        /// gives 11 / 10 + 1 = 2.1. Returns 0 when every attempt fails.
        /// </summary>
        public double ReadVersionFirmware(int FTHandle, ref uint Error)
        {
            double p1 = 0;
            byte[] sFirmwareVersion = new byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((uint)FTHandle, ReadVersionFirmwareCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref sFirmwareVersion);
                    if (Error == FT_OK)
                    {
                        p1 = Convert.ToDouble(sFirmwareVersion[0] - 1) / 10 + 1;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadVersionFirmware: Wystąpił błąd numer: " + Error.ToString());
            }
            return p1;
        }

        /// <summary>
        /// Appends a timestamped line only when DCM.log already exists in the current working
        /// directory; without that file nothing is logged.
        /// </summary>
        private void WriteToLog(string Message)
        {
            if (System.IO.File.Exists("DCM.log"))
            {
                System.IO.File.AppendAllText("DCM.log", DateTime.Now.ToString() + " " + Message + Environment.NewLine);
            }
        }
    }
}
