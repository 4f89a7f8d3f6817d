/*
 * Drives a USB I/O board through the FTDI D2XX driver. FindDevices lists the attached chips and
 * keeps the boards that pass the authorisation exchange. OpenDevices opens one of them by serial
 * number and applies ConnectionSettings. Every public command then builds a six-byte packet in
 * Write, waits for a one-byte acknowledge and, for reads, collects a checksummed reply in Read,
 * all inside a retry loop. Write drains the receive queue through ClearQueue before each packet,
 * so two calls on one handle that interleave would take each other's replies. Status comes back
 * through a ref Error parameter, and failures are appended to a log file when it exists.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Runtime.InteropServices;
using System.IO;

namespace DCMlib
{
   
    /// <summary>
    /// Keeps no per-board state: every public method takes the handle from OpenDevices as an Int32
    /// and casts it back to the UInt32 the driver uses. The only instance field is an ASCII
    /// encoder, so one instance can be used with several open handles.
    /// </summary>
    public class DCMClass
    {
        //####################### Const ######################
        //Flags
        private const UInt32 FT_LIST_NUMBER_ONLY  = 0x80000000;
        /// <summary>
        /// FindDevices combines this with FT_LIST_BY_INDEX so FT_ListDevices returns the device
        /// description instead of the serial number.
        /// </summary>
        private const UInt32 FT_OPEN_BY_DESCRIPTION = 0x00000002;
        /// <summary>
        /// Combined with a device index, this makes FT_ListDevices fill a buffer for that one
        /// device only.
        /// </summary>
        private const UInt32 FT_LIST_BY_INDEX = 0x40000000;
        private const UInt32 FT_LIST_ALL = 0x20000000; 

        //SetFlowControl
        private const UInt16 FT_FLOW_NONE = 0x0000;         

        //return 
        private const UInt32 FT_OK = 0;
        /// <summary>
        /// Codes 19 to 22 are made by this class, not by the driver. Device acknowledge codes are
        /// returned as the device byte plus 30.
        /// </summary>
        private const UInt32 FT_READ_TIMEOUT = 19;
        private const UInt32 FT_WRITE_TIMEOUT = 20;
        private const UInt32 FT_AUTHORISATION_ERROR = 21;
        private const UInt32 FT_CHECKSUM_ERROR = 22; 
 
        //Flags
        private const UInt32 FT_OPEN_BY_SERIAL_NUMBER = 0x00000001;
        /// <summary>
        /// Passed to FT_Purge so only the transmit queue is emptied; received bytes are drained by
        /// reading them instead.
        /// </summary>
        private const UInt32 FT_PURGE_TX = 0x00000002;

        //Packet Parameters
        private const byte HeaderA = 68;
        /// <summary>
        /// HeaderA and HeaderB open every packet Write builds and take part in its checksum, so
        /// their XOR, 68 ^ 67 = 7, is the starting value of every packet checksum.
        /// </summary>
        private const byte HeaderB = 67;

        //Commands
        private const byte AuthorisationCommand = 0x01;                 
        /// <summary>
        /// Not a command byte but the single data byte the board must return to
        /// AuthorisationCommand. It shares the value 0x02 with WriteAllDigitalCommand without
        /// conflict, because it is only compared with replies and never sent.
        /// </summary>
        private const byte AuthorisationKey = 0x02;

        /// <summary>
        /// Command bytes go in the third packet byte. Commands that take a channel or a value put
        /// it in the two argument bytes; all the others send zeros there.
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
        /// <summary>
        /// Values are not grouped by name: the read-back commands for the counter limits sit at
        /// 0x19 and 0x1A, after the analog commands.
        /// </summary>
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
        private const byte READDIGITALCommand	= 0x26; 
        private const byte READHUMCommand = 0x27;   
        private const byte READTEMPHUMCommand = 0x28;  
        private const byte READANALOG1Command = 0x29;
        private const byte READANALOG2Command = 0x2A;  
        private const byte READ230Command = 0x2B; 
        private const byte EAUTOCLOSECommand = 0x2C;   
        private const byte DAUTOCLOSECommand = 0x2D;  
        private const byte EPOSSAVECommand = 0x2E; 
        private const byte DPOSSAVECommand = 0x2F; 

        /// <summary>
        /// ReadCounterCommandExt gets four data bytes back, decoded as an Int32 by ReadCounterExt,
        /// where ReadCounterCommand gets two.
        /// </summary>
        private const byte ReadCounterCommandExt = 0x30; 
        private const byte ResetCounterCommandExt = 0x31; 
        private const byte SETCOUNTERDEBOUNCETIMEEXT = 0x32; 
        private const byte SETCOUNTERMAXEXT = 0x33;
        private const byte SETCOUNTERMINEXT = 0x34;

        private const byte GoHomeCommand = 0x35;

        private const byte UPDATEFIRMWARECommand = 0x49;

        //Configure   
        private const UInt32 CReadTimeout = 50; 
        /// <summary>
        /// Both timeouts are in milliseconds and reach the driver through FT_SetTimeouts in
        /// ConnectionSettings. Each single FT_Read or FT_Write call waits at most this long, which
        /// bounds every try in Write, Read and ClearQueue.
        /// </summary>
        private const UInt32 CWriteTimeout = 16; 
        private const UInt32 CBaudRate = 9600; 
        /// <summary>
        /// ConnectionSettings sets the line speed with FT_SetDivisor and this divisor.
        /// </summary>
        private const UInt16 CDivisor = 3;
        private const byte CWordLength = 8;
        /// <summary>
        /// Together with CWordLength and CParity, these are the D2XX codes for eight data bits, one
        /// stop bit and no parity.
        /// </summary>
        private const byte CStopBits = 0;
        private const byte CParity =  0;

        /// <summary>
        /// Length of every outgoing packet: two header bytes, command, two arguments and checksum.
        /// </summary>
        private const byte CByteNumber = 6;        
        private const UInt32 CDeadmanTimeout = 2;        
        /// <summary>
        /// Milliseconds the chip may hold a partly filled receive buffer before sending it to the
        /// host. Short replies such as the one-byte acknowledge reach the host after at most this
        /// delay unless the buffer fills first.
        /// </summary>
        private const byte CLatencyTimer = 16;     
        /// <summary>
        /// Retry count for each public command and for authorisation. CIterationI and
        /// CDeadmanTimeout are not read anywhere in this class.
        /// </summary>
        private const int CIterationJ = 16;
        private const int CIterationI = 2;

        /// <summary>
        /// Shared encoder; FindDevices makes its own local one instead.
        /// </summary>
        ASCIIEncoding enc = new ASCIIEncoding();
        /// <summary>
        /// Returned unchanged by ReadVersionDll; it is never sent to the board or compared with the
        /// firmware version.
        /// </summary>
        private const double CVersion = 1.1;
        
        //########################## FTD2XX ###################
        [DllImport("ftd2xx.dll")]
        unsafe private static extern UInt32 FT_OpenEx(void* pSerialNumber, UInt32 Flags,ref UInt32 FTHandle);
        /// <summary>
        /// These imports bind to ftd2xx.dll by entry name. The driver DLL is loaded at the first
        /// call into it rather than when the class loads, so a missing DLL shows up only then.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_Close(UInt32 FTHandle);
        /// <summary>
        /// Two FT_ListDevices overloads share one entry point. This one passes a pointer to the
        /// count for FT_LIST_NUMBER_ONLY; the next passes a device index as the first argument for
        /// per-device queries.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        unsafe private static extern UInt32 FT_ListDevices(void* pNumDevices, void* Arg, UInt32 Flags);
        [DllImport("ftd2xx.dll")]
        unsafe private static extern UInt32 FT_ListDevices(UInt32 IndexDevice, void* pSerialNumber, UInt32 Flags);
        /// <summary>
        /// FT_Write and FT_Read take a raw pointer, so every caller pins its byte array with fixed
        /// for the length of the call.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        unsafe private static extern UInt32 FT_Write(UInt32 FTHandle, void* Buffer, UInt32 BytesToWrite, ref UInt32 BytesWritten);
        [DllImport("ftd2xx.dll")]
        unsafe private static extern UInt32 FT_Read(UInt32 FTHandle, void* Buffer, UInt32 BytesToRead, ref UInt32 BytesReturned);
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_SetTimeouts(UInt32 FTHandle, UInt32 ReadTimeout, UInt32 WriteTimeout);
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_SetDivisor(UInt32 FTHandle, UInt16 Divisor);
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_SetDataCharacteristics(UInt32 FTHandle, byte WordLength, byte StopBits, byte Parity);
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_SetFlowControl(UInt32 FTHandle, UInt16 FlowControl, byte Xon, byte Xoff);
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_Purge(UInt32 FTHandle, UInt32 Mask);
        /// <summary>
        /// Used only by ClearQueue, to learn how many bytes wait in each direction before a packet
        /// is sent.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_GetStatus(UInt32 FTHandle, ref UInt32 AmountInRxQueue, ref UInt32 AmountInTxQueue, ref UInt32 EventStatus );
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_SetUSBParameters(UInt32 FTHandle, UInt32 InTransferSize, UInt32 OutTransferSize);
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_ResetDevice(UInt32 FTHandle);
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_SetChars(UInt32 ftHandle, byte uEventCh, byte uEventChEn, byte uErrorCh, byte uErrorChEn);
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_SetLatencyTimer(UInt32 ftHandle, byte Timer);
        /// <summary>
        /// Called only from FtReset.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern UInt32 FT_CyclePort(UInt32 ftHandle);
          
        //#####################################################
        unsafe private UInt32 ConnectionSettings(Int32 FTHandle)
        {
            // Each step runs only when every earlier one returned FT_OK, and the first failing
            // status is what the method returns. For example, if FT_SetDivisor fails, the data
            // characteristics, timeouts, flow control and special characters are not applied.
            UInt32 Error;

            // The reset comes first, before any of the settings below are applied to the handle.
            Error = FT_ResetDevice((UInt32) FTHandle);
            if (Error == FT_OK)
            {
                // An out transfer size of 0 is passed as given; only the 64-byte in size is chosen
                // here.
                Error = FT_SetUSBParameters((UInt32) FTHandle, 64, 0);
                if (Error == FT_OK)
                {
                    Error = FT_SetLatencyTimer((UInt32) FTHandle, CLatencyTimer); 
                    if (Error == FT_OK)
                    {
                        Error = FT_SetDivisor((UInt32) FTHandle, CDivisor);                    
                        if (Error == FT_OK)
                        {
                            Error = FT_SetDataCharacteristics((UInt32) FTHandle, CWordLength, CStopBits, CParity);                        
                            if (Error == FT_OK)
                            {
                                Error = FT_SetTimeouts((UInt32) FTHandle, CReadTimeout, CWriteTimeout);                        
                                if (Error == FT_OK)
                                {
                                    // With flow control off, the Xon and Xoff characters passed
                                    // here are not used.
                                    Error = FT_SetFlowControl((UInt32) FTHandle, FT_FLOW_NONE, 0x01, 0x02);
                                    if (Error == FT_OK)
                                    {
                                        // Zero enable flags turn off both the event and the error
                                        // character, so no byte value in the data stream is given
                                        // special handling by the driver.
                                        Error = FT_SetChars((UInt32) FTHandle, 0x00, 0x00, 0x00, 0x00);
                                    }
                                }                              
                            }
                        }
                    }                  
                }
            }
            // FindDevices closes the handle and skips the board when this is nonzero; OpenDevices
            // passes it out through Error.
            return Error;                         
        }

        /// <summary>
        /// Drains whatever the device has already sent and purges the transmit queue. The read is
        /// tried at most twice and its error is returned; the purge result is not used.
        /// </summary>
        unsafe private UInt32 ClearQueue(UInt32 FTHandle)
        {
            UInt32 Error;
            UInt32 RxQueue = 0;
            UInt32 TxQueue = 0;
            UInt32 EventStatus = 0; 
          
            Error = FT_GetStatus(FTHandle, ref RxQueue, ref TxQueue, ref EventStatus);
            // If FT_GetStatus fails, the queue sizes stay 0 and nothing is drained.
            if (RxQueue != 0)
            {
                UInt32 BytesReturned = 0;                
                // Sized to exactly the bytes already queued, so the read asks only for what is
                // waiting. Anything that arrives between the status check and the read stays in
                // the queue.
                Byte[] cbuf = new Byte[RxQueue];
                fixed (Byte* pcbuf = cbuf)
                {
                    // A second read runs only when the first returns fewer bytes than were queued.
                    // The bytes are thrown away, so reading again into the start of the same
                    // buffer loses nothing.
                    int cycle = 2;
                    do
                    {
                        Error = FT_Read(FTHandle, pcbuf, RxQueue, ref BytesReturned);                        
                        cycle--;
                    } while ((Error == FT_OK) && (RxQueue != BytesReturned) && (cycle > 0));
                }
            }
            if (TxQueue != 0)
            {
                // Unsent bytes left from an earlier packet are discarded before the new packet
                // goes out.
                FT_Purge(FTHandle, FT_PURGE_TX);
            }                 
            // This is the last read's status, or FT_GetStatus's status when nothing was queued;
            // Write ignores it.
            return Error;
        }      
                
        /// <summary>
        /// XOR of every byte except the last, which is the checksum slot itself. Example: a 6-byte
        /// packet 68,67,0x05,0x02,0x00,_ gives 68^67^5^2^0 = 0. A 2-byte buffer returns byte 0
        /// unchanged, so a one-byte reply must echo its own data byte as the checksum.
        /// </summary>
        private Byte Checksum(Byte[] cbuf)
        {
            byte Result = cbuf[0];
            if (cbuf.Length == 2) return cbuf[0];
            
            // For a 3-byte reply such as 0x34,0x12,c the loop runs once, giving 0x34 ^ 0x12 =
            // 0x26, which Read then compares with c. A 5-byte reply XORs bytes 0 to 3.
            for (int j = 1; j < cbuf.Length-1; j++)
            {
                Result = (byte) (Result ^ cbuf[j]);
            }                       
            return Result; 
        }
       
        /// <summary>
        /// Sends one 6-byte packet: two header bytes, command, two argument bytes, checksum.
        /// Pending input is drained first so the one-byte acknowledge read next belongs to this
        /// packet. A nonzero acknowledge byte b is returned as b + 30, which keeps device codes
        /// apart from the driver codes 0 to 22 used here.
        /// </summary>
        unsafe private UInt32 Write(UInt32 FTHandle, byte Command, byte Buff1, byte Buff2)
        {
            UInt32 Error = FT_OK;

            //write
            //Packet
            UInt32 BytesToWrite = CByteNumber;
            UInt32 BytesWritten = 0;
            BytesWritten = 0;

            // The packet is laid out before Checksum is called, and byte 5 is the slot Checksum
            // leaves out of the XOR.
            Byte[] cbuf = new Byte[BytesToWrite];
            cbuf[0] = HeaderA;
            cbuf[1] = HeaderB; 
            cbuf[2] = Command;
            cbuf[3] = Buff1;
            cbuf[4] = Buff2;
            // Example: ReadVersionFirmwareCommand 0x1B with zero arguments gives 7 ^ 0x1B = 0x1C
            // as the sixth byte.
            cbuf[5] = Checksum(cbuf);

            // The array stays pinned while FT_Write reads it through the pointer.
            fixed (Byte* pcbuf = cbuf)
            {              
                // Without this, a stale byte left from an earlier exchange would be read as the
                // acknowledge.
                ClearQueue(FTHandle);
                
                
                // Two write tries. Each try sends all six bytes from the start of the buffer, and
                // the loop stops at once on any driver error.
                int cycle = 2;
                do
                {
                    Error = FT_Write(FTHandle, pcbuf, BytesToWrite, ref BytesWritten);                        
                    cycle--;
                } while ((Error == FT_OK) && (BytesToWrite != BytesWritten) && (cycle > 0));


                // A write that returns FT_OK but sends fewer than 6 bytes after both tries is
                // reported as a write timeout.
                if ((Error == FT_OK) && (BytesToWrite != BytesWritten))
                    Error = FT_WRITE_TIMEOUT;

                else if (Error == FT_OK)
                {                   
                    //Answer
                    UInt32 BytesToRead = 0x00000001;
                    // cbuf is replaced by a one-byte array for the acknowledge; the packet bytes
                    // are no longer needed.
                    UInt32 BytesReturned = 0;

                    cbuf = new Byte[BytesToRead];
                    fixed (Byte* pcbuf1 = cbuf)
                    {                       
                        // The acknowledge read also gets two tries of up to CReadTimeout each. A
                        // silent board therefore costs about 100 ms here before FT_READ_TIMEOUT is
                        // returned.
                        cycle = 2;
                        do
                        {
                            BytesReturned = 0;
                            Error = FT_Read(FTHandle, pcbuf1, BytesToRead, ref BytesReturned);
                            cycle--;
                        } while ((Error == FT_OK) && (BytesToRead != BytesReturned) && (cycle > 0));

                    }
                    // When the read itself fails, its driver error is returned unchanged and
                    // cbuf[0] is not looked at.
                    if ((Error == FT_OK) && (BytesToRead != BytesReturned))
                        Error = FT_READ_TIMEOUT;
                    else
                        if (cbuf[0] != 0x00)
                            Error = (UInt32)(cbuf[0] + 30);
                }
            }
            // Possible results are 0 for acknowledge 0, a driver status, 19 or 20 for the two
            // timeouts, or 30 plus a nonzero acknowledge byte. For example, acknowledge 5 is
            // returned as 35.
            return Error;
        }

        /// <summary>
        /// Fills the caller's buffer whose length fixes the expected reply size, data bytes
        /// followed by one checksum byte. Up to two reads are tried; a short read becomes
        /// FT_READ_TIMEOUT and a bad last byte becomes FT_CHECKSUM_ERROR.
        /// </summary>
        unsafe private UInt32 Read(UInt32 FTHandle, ref byte[] cbuf)
        {
            UInt32 Error = FT_OK;
            // The expected reply length comes from the array the caller allocated: 2 for one data
            // byte, 3 for a 16-bit value and 5 for four bytes. Each length includes the trailing
            // checksum.
            UInt32 BytesToRead = (UInt32) cbuf.Length;
            UInt32 BytesReturned = 0;

            //Packet
            fixed (Byte* pcbuf = cbuf)
            {
                // Up to two reads of the full length; the loop stops on a driver error or on a
                // complete reply.
                int cycle = 2;
                do
                {
                    BytesReturned = 0;
                    Error = FT_Read(FTHandle, pcbuf, BytesToRead, ref BytesReturned);
                    cycle--;
                } while ((Error == FT_OK) && (BytesToRead != BytesReturned) && (cycle > 0));

            }

            if ((Error == FT_OK) && (BytesToRead != BytesReturned))
            {
                Error = FT_READ_TIMEOUT;
            }

            else if ((Error == FT_OK) && cbuf[cbuf.Length-1] != Checksum(cbuf))
            {
                Error = FT_CHECKSUM_ERROR;
            }

            return Error;
        }

        /// <summary>
        /// Sends the authorisation command and expects a one-byte reply equal to AuthorisationKey.
        /// The whole exchange is retried up to CIterationJ (16) times until it succeeds; a wrong
        /// key gives FT_AUTHORISATION_ERROR.
        /// </summary>
        private UInt32 Authorisation(UInt32 FTHandle)
        {
            UInt32 Error;
            // Two bytes: the key and a checksum that must equal it, following Checksum's rule for
            // 2-byte buffers.
            Byte[] cbuf = new Byte[2];

            // Each of the up to 16 passes runs a full Write (drain, send, acknowledge) before the
            // read. A board that never answers can therefore cost many read timeouts before this
            // returns.
            int cycle = CIterationJ;
            do
            {
                Error = Write(FTHandle, AuthorisationCommand, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Error = Read(FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        // A well-formed reply holding another value still counts as a failed pass
                        // and is retried.
                        if (cbuf[0] == AuthorisationKey)                        
                            Error = FT_OK;
                        else
                            Error = FT_AUTHORISATION_ERROR;
                    }
                }
                cycle--;
            } while ((Error!=FT_OK) && (cycle > 0));
            // Only the last pass's status survives. FT_AUTHORISATION_ERROR comes back only if that
            // pass saw a wrong key, and errors from earlier passes are lost.
            return Error;
        }

        /// <summary>
        /// Same as FindDevices but does no check on the description, so every FTDI device that
        /// answers authorisation is returned.
        /// </summary>
        unsafe public int FindDevices_old(ref Byte[][] TDevices, ref UInt32 Error)
        {
            Stack<Byte[]> Temp = new Stack<Byte[]>();

            UInt32 NumDevs = 0;
            // The driver writes the device count through this pointer. NumDevs is a stack local,
            // so taking its address needs no fixed statement.
            void* pNumDevices = &NumDevs;
            Error = FT_ListDevices(pNumDevices, null, FT_LIST_NUMBER_ONLY);
            if (Error == FT_OK)
            {
                if (NumDevs > 0)
                {
                    for (UInt32 i = 0; i < NumDevs; i++)
                    {
                        // A fresh 64-byte buffer per device, because the pushed array itself is
                        // kept and handed to the caller.
                        Byte[] cbuf = new Byte[64];
                        fixed (Byte* pcbuf = cbuf)
                        {
                            Error = FT_ListDevices(i, pcbuf, FT_LIST_BY_INDEX | FT_OPEN_BY_SERIAL_NUMBER);
                            if (Error == FT_OK)
                            {
                                UInt32 FTHandle = 0;
                                // The serial just listed is passed back from the same buffer; the
                                // zero bytes after the text end the string for the driver.
                                Error = FT_OpenEx(pcbuf, FT_OPEN_BY_SERIAL_NUMBER, ref FTHandle);
                                if (Error == FT_OK)
                                {
                                    Error = ConnectionSettings((int)FTHandle);
                                    if (Error == FT_OK)
                                    {
                                        Error = Authorisation(FTHandle);
                                        if (Error == FT_OK)
                                        {
                                            Temp.Push(cbuf);
                                        }                                        
                                    }
                                    // Closed whether or not authorisation passed; the caller
                                    // reopens the board with OpenDevices.
                                    FT_Close(FTHandle);
                                }
                            }
                        }
                    }
                    NumDevs = (UInt32)Temp.Count;
                    // NumDevs is reused here, so from now on it counts only the boards that
                    // passed. The return value is therefore not the driver's device count.
                    TDevices = new Byte[NumDevs][];
                    for (int i = 0; i < NumDevs; i++)
                    {
                        TDevices[i] = Temp.Pop();
                    }
                }
            }
            if (Error != FT_OK)
            {
                WriteToLog("FindDevices_old: Wystąpił błąd numer: " + Error.ToString());
            }
            return (int)NumDevs;
        }

        /// <summary>
        /// Lists every FTDI device, and for each one whose description reads "MiveViaUSB Card"
        /// opens it by serial number, sets it up, checks authorisation and closes it again. Serial
        /// numbers of boards that pass go into TDevices and their count is returned. Error keeps
        /// the last status seen, so it can be nonzero even when some boards were found.
        /// </summary>
        unsafe public int FindDevices(ref Byte[][] TDevices, ref UInt32 Error)
        {
            Stack<Byte[]> Temp = new Stack<Byte[]>();

            UInt32 NumDevs = 0;
            void* pNumDevices = &NumDevs;
            Error = FT_ListDevices(pNumDevices, null, FT_LIST_NUMBER_ONLY);
            if (Error == FT_OK)
            {
                if (NumDevs > 0)
                {
                    for (UInt32 i = 0; i < NumDevs; i++)
                    {
                        // cbuf2 receives the serial number and is what goes back to the caller;
                        // cbuf1 receives the description and serves only the name check.
                        Byte[] cbuf1 = new Byte[64];
                        Byte[] cbuf2 = new Byte[64];
                        fixed (Byte* pcbuf2 = cbuf2)
                        {
                            // This status is kept in Error and gates the open below. A failure
                            // here skips this device without stopping the loop.
                            Error = FT_ListDevices(i, pcbuf2, FT_LIST_BY_INDEX | FT_OPEN_BY_SERIAL_NUMBER);
                            fixed (Byte* pcbuf1 = cbuf1)
                            {                            
                                // The description query has its own status variable, so a failure
                                // here does not overwrite Error.
                                UInt32 ErrorDescription = FT_ListDevices(i, pcbuf1, FT_LIST_BY_INDEX | FT_OPEN_BY_DESCRIPTION); 
                                System.Text.ASCIIEncoding enc = new ASCIIEncoding();
                                // The 64-byte buffer is decoded whole, so trailing zero bytes are
                                // part of text. Compare will match only if the description fills
                                // all 64 bytes exactly, since any NUL padding is kept in the
                                // string.
                                String text = enc.GetString(cbuf1);
                                // All three checks must pass before the board is opened.
                                // String.Compare(string, string) is culture-sensitive and
                                // case-sensitive, and it returns 0 only for an equal string.
                                if (Error == FT_OK && ErrorDescription == FT_OK && String.Compare(text,"MiveViaUSB Card") == 0)
                                {
                                    UInt32 FTHandle = 0;
                                    // Opened by the serial in cbuf2, not by its description, so
                                    // the board checked is the one whose serial was listed at
                                    // index i.
                                    Error = FT_OpenEx(pcbuf2, FT_OPEN_BY_SERIAL_NUMBER, ref FTHandle);
                                    if (Error == FT_OK)
                                    {
                                        Error = ConnectionSettings((int)FTHandle);
                                        if (Error == FT_OK)
                                        {
                                            Error = Authorisation(FTHandle);
                                            if (Error == FT_OK)
                                            {
                                                // The pushed array is the 64-byte serial buffer with
                                                // zero bytes after the text, the form OpenDevices
                                                // passes on to the driver.
                                                Temp.Push(cbuf2);
                                            }                                        
                                        }
                                        // The handle is always closed here; callers open the board
                                        // again with OpenDevices.
                                        FT_Close(FTHandle);
                                    }  
                                }
                            }
                        }
                    }
                    // A stack hands the boards back in reverse of the order they were found.
                    NumDevs = (UInt32)Temp.Count;
                    // TDevices is replaced only when the count query succeeds and reports at least
                    // one device. Otherwise the caller's array is left untouched.
                    TDevices = new Byte[NumDevs][];
                    for (int i = 0; i < NumDevs; i++)
                    {
                        TDevices[i] = Temp.Pop();
                    }
                }
            }
            // Only the last status is logged; errors from earlier devices in the loop are not
            // written.
            if (Error != FT_OK)
            {
                WriteToLog("FindDevices: Wystąpił błąd numer: " + Error.ToString());
            }
            return (int)NumDevs;
        }

        /// <summary>
        /// Uses the authorisation exchange as a check that the board still answers.
        /// </summary>
        public bool ConnectionTest(Int32 FTHandle, ref UInt32 Error)
        {
            // A failing test can take up to 16 Authorisation passes, each with its own drain,
            // write and reads, before it returns false.
            Error = Authorisation((UInt32)FTHandle);

            if (Error == FT_OK)
                return true;
                              
            WriteToLog("ConnectionTest: Wystąpił błąd numer: " + Error.ToString());
            return false;
        }

        /// <summary>
        /// Opens the board by a serial number taken from FindDevices, which must end in a zero byte
        /// for the driver to read it. The handle is returned even when ConnectionSettings fails, so
        /// check Error as well; -1 is returned only when the open fails.
        /// </summary>
        unsafe public int OpenDevices(ref Byte[] sSerialNumber, ref UInt32 Error)
        {
            UInt32 FTHandle = 0;
            
            // Pinning keeps the array in place while the driver reads the serial string from it.
            fixed (Byte* pSerialNumber = sSerialNumber)
            {
                Error = FT_OpenEx(pSerialNumber, FT_OPEN_BY_SERIAL_NUMBER, ref FTHandle);
            }

            if (Error == FT_OK)
            {
                // Error now holds the setup status and overwrites the FT_OK from the open.
                Error = ConnectionSettings((int)FTHandle);

                // The UInt32 handle is cast to int, and every public command casts it back. The
                // unchecked casts keep all 32 bits through the round trip.
                return (int)FTHandle;
            }

            WriteToLog("OpenDevices: Wystąpił błąd numer: " + Error.ToString());
            return -1;
        }

        /// <summary>
        /// Releases a handle from OpenDevices and puts the driver status in Error. The handle must
        /// not be passed to the other methods afterwards.
        /// </summary>
        public void CloseDevice(Int32 FTHandle, ref UInt32 Error)
        {
            Error = FT_Close((UInt32)FTHandle);            

            if (Error != FT_OK)
            {
                WriteToLog("CloseDevice: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Every public command below repeats the whole Write exchange up to CIterationJ (16) times
        /// until one succeeds and logs only the last error.
        /// </summary>
        public void WriteAllDigital(Int32 FTHandle, Byte Data, ref UInt32 Error)
        {
            int i = CIterationJ;

            do
            {
                // Data is the whole output byte, sent in the first argument; the second argument
                // is always 0.
                Error = Write((UInt32)FTHandle, WriteAllDigitalCommand, Data, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("WriteAllDigital: Wystąpił błąd numer: " + Error.ToString());
            }

        }

        /// <summary>
        /// Sends Data in the first argument byte with the relay command. The board's acknowledge is
        /// the only reply.
        /// </summary>
        public void WriteAllRelays(Int32 FTHandle, Byte Data, ref UInt32 Error) 
        {
            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, WriteAllRelaysCommand, Data, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("WriteAllRelays: Wystąpił błąd numer: " + Error.ToString());
            }

        }

        /// <summary>
        /// Channel is 1-based for the caller and sent 0-based; channel 0 wraps to 255.
        /// </summary>
        public void ClearDigitalChannel(Int32 FTHandle, Byte Channel, ref UInt32 Error)   
        {
            Channel--;

            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, ClearDigitalChannelCommand, Channel, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ClearDigitalChannel: Wystąpił błąd numer: " + Error.ToString());
            }

 
        }

        /// <summary>
        /// Channel is shifted down by one as in ClearDigitalChannel, so relay 1 goes out as
        /// argument byte 0.
        /// </summary>
        public void ClearRelay(Int32 FTHandle, Byte Channel, ref UInt32 Error)
        {
            Channel--;

            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, ClearRelayCommand, Channel, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ClearRelay: Wystąpił błąd numer: " + Error.ToString());
            }


        }

      
        /// <summary>
        /// Takes no channel. Both argument bytes are zero, so the packet checksum is 7 ^ 0x04 = 3.
        /// </summary>
        public void ClearAllDigital(Int32 FTHandle, ref UInt32 Error)
        {
            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, ClearAllDigitalCommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

             if (Error != FT_OK)
            {
                WriteToLog("ClearAllDigital: Wystąpił błąd numer: " + Error.ToString());
            }

        }

        /// <summary>
        /// Channel 1 goes out as 0, and Channel 0 wraps to 255, as in ClearDigitalChannel.
        /// </summary>
        public void SetDigitalChannel(Int32 FTHandle, Byte Channel, ref UInt32 Error)
        {
            Channel--;

            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, SetDigitalChannelCommand, Channel, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("SetDigitalChannel: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Uses the same 1-based shift, so relay 3 is sent as argument byte 2.
        /// </summary>
        public void SetRelay(Int32 FTHandle, Byte Channel, ref UInt32 Error)
        {
            Channel--;

            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, SetRelayCommand, Channel, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("SetRelay: Wystąpił błąd numer: " + Error.ToString());
            }
        }


        /// <summary>
        /// Takes no arguments; the acknowledge is the only reply.
        /// </summary>
        public void SetAllDigital(Int32 FTHandle, ref UInt32 Error)
        {
            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, SetAllDigitalCommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("SetAllDigital: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Returns true both for a nonzero reply and when all tries fail, so look at Error before
        /// using the result.
        /// </summary>
        public Boolean ReadDigitalChannel(Int32 FTHandle, Byte Channel, ref UInt32 Error)
        {
            Boolean Data = true;
            Channel--;

            // Two-byte reply: the state byte and a checksum that must equal it.
            Byte[] buf = new Byte[2];
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, ReadDigitalChannelCommand, Channel, 0x00);
                if (Error == FT_OK)
                {
                    Error = Read((UInt32)FTHandle, ref buf);
                    if (Error == FT_OK)
                    {
                        // Any nonzero state byte counts as set, so 0x01 and 0x80 both give true.
                        if (buf[0] == 0x00)
                            Data = false;
                        else
                            Data = true;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                {
                    WriteToLog("ReadDigitalChannel: Wystąpił błąd numer: " + Error.ToString());
                }
            return Data;
            
        }

        /// <summary>
        /// The reply is four data bytes and a checksum, put together least significant byte first.
        /// Example: bytes 0x01,0x02,0x03,0x04 give 0x04030201.
        /// </summary>
        public UInt32 ReadAllDigital(Int32 FTHandle, ref UInt32 Error)
        {
            UInt32 Data = 0;
     
                // Four data bytes plus a checksum; Read checks that byte 4 equals the XOR of bytes
                // 0 to 3.
                Byte[] buf = new Byte[5];
                int i = CIterationJ;

                do
                {
                    Error = Write((UInt32)FTHandle, ReadAllDigitalCommand, 0x00, 0x00);
                    if (Error == FT_OK)
                    {
                        Error = Read((UInt32)FTHandle, ref buf);
                        if (Error == FT_OK)
                        {
                            // A successful decode always ends the loop, so when every pass fails
                            // Data is still 0.
                            Data = (UInt32)buf[3] << 24;
                            Data = Data + ((UInt32)buf[2] << 16);
                            Data = Data + ((UInt32)buf[1] << 8);
                            Data = Data + (UInt32)buf[0];
                        }
                    }
                    i--;
                } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                {
                    WriteToLog("ReadAllDigital: Wystąpił błąd numer: " + Error.ToString());
                }
            return Data;
        }

        /// <summary>
        /// Channel is sent as given, without the 1-based shift used for digital channels. The reply
        /// is low byte then high byte as a signed 16-bit value, so 0x34,0x12 gives 0x1234.
        /// </summary>
        public Int16 ReadAnalogChannel(Int32 FTHandle, Byte Channel, ref UInt32 Error)
        {
            Int16 Data = 0;
                // Three-byte reply: low byte, high byte, checksum.
                Byte[] buf = new Byte[3];
                int i = CIterationJ;
                do
                {
                    Error = Write((UInt32)FTHandle, ReadAnalogChannelCommand, Channel, 0x00);
                    if (Error == FT_OK)
                    {
                        Error = Read((UInt32)FTHandle, ref buf);

                        if (Error == FT_OK)
                        {
                            // buf[1] << 8 is an int, and the cast to Int16 keeps its low 16 bits.
                            // High byte 0xFF gives -256, and adding low byte 0x01 gives -255
                            // (0xFF01).
                            Data = (Int16)(buf[1] << 8);
                            Data = (Int16)(Data + buf[0]);
                        }
                    }
                    i--;
                } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ReadAnalogChannel: Wystąpił błąd numer: " + Error.ToString());
            }

            return Data;
            
        }
        
        /// <summary>
        /// Decodes two signed 16-bit values from a 5-byte reply: bytes 0-1 give Data1 and bytes 2-3
        /// give Data2, each low byte first. Both are written only on a good reply, so after a total
        /// failure they still hold whatever the caller passed in.
        /// </summary>
        public void ReadAllAnalog(Int32 FTHandle, ref Int16 Data1, ref Int16 Data2, ref UInt32 Error)
        {
                Byte[] buf = new Byte[5];
                int i = CIterationJ;
                do
                {
                    Error = Write((UInt32)FTHandle, ReadAllAnalogCommand, 0x00, 0x00);
                    if (Error == FT_OK)
                    {
                        Error = Read((UInt32)FTHandle, ref buf);
                        if (Error == FT_OK)
                        {
                            Data1 = (Int16)(buf[1] << 8);
                            Data1 = (Int16)(Data1 + buf[0]);
                            Data2 = (Int16)(buf[3] << 8);
                            Data2 = (Int16)(Data2 + buf[2]);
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
        /// Only channels 1 and 2 send anything. For any other channel no write happens, Error keeps
        /// the value the caller passed in, and the loop runs through its 16 passes unless that
        /// value was FT_OK. Data goes low byte then high byte.
        /// </summary>
        public void OutputAnalogChannel(Int32 FTHandle, Byte Channel, Int16 Data, ref UInt32 Error)
        {
            int i = CIterationJ;
            // Example: Data 1000 (0x03E8) gives S1 0xE8 and S2 0x03; Data -1 gives 0xFF and 0xFF.
            byte S1 = (byte)Data;
            byte S2 = (byte)(Data >> 8);


            do
            {
                if(Channel == 1)
                    Error = Write((UInt32)FTHandle, OutputAnalogChannel1Command, S1, S2);
                if (Channel == 2)
                    Error = Write((UInt32)FTHandle, OutputAnalogChannel2Command, S1, S2);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("OutputAnalogChannel: Wystąpił błąd numer: " + Error.ToString());
            }  
        }

        /// <summary>
        /// Channel 2 is written only after channel 1 succeeds.
        /// </summary>
        public void OutputAllAnalog(Int32 FTHandle, Int16 Data1, Int16 Data2, ref UInt32 Error)
        {
            // Each call runs its own retry loop, and when channel 1 still fails after all its
            // passes, channel 2 is not written at all.
            OutputAnalogChannel(FTHandle, 1, Data1, ref Error);
            if (Error == FT_OK)
            {
                OutputAnalogChannel(FTHandle, 2, Data2, ref Error);
            }

            if (Error != FT_OK)
            {
                // A channel failure is logged twice, once by OutputAnalogChannel and once here.
                WriteToLog("OutputAllAnalog: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Unlike the digital and relay commands, Channel is sent as given, the same way
        /// ReadAnalogChannel sends it.
        /// </summary>
        public void ClearAnalogChannel(Int32 FTHandle, Byte Channel, ref UInt32 Error)
        {
            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, ClearAnalogChannelCommand, Channel, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ClearAnalogChannel: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Takes no arguments; both argument bytes are zero and only the acknowledge comes back.
        /// </summary>
        public void ClearAllAnalog(Int32 FTHandle, ref UInt32 Error)
        {
          
            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, ClearAllAnalogCommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ClearAllAnalog: Wystąpił błąd numer: " + Error.ToString());
            }

        }

        /// <summary>
        /// Channel goes out unshifted, as in ClearAnalogChannel.
        /// </summary>
        public void SetAnalogChannel(Int32 FTHandle, Byte Channel, ref UInt32 Error)
        {
            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, SetAnalogChannelCommand, Channel, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("SetAnalogChannel: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Same shape as SetAllDigital, with the analog command 0x15.
        /// </summary>
        public void SetAllAnalog(Int32 FTHandle, ref UInt32 Error)
        {
           
            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, SetAllAnalogCommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("SetAllAnalog: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Sends ResetCounterCommand with zero arguments; ResetCounterExt sends a separate command.
        /// </summary>
        public void ResetCounter(Int32 FTHandle, ref UInt32 Error)
        {
            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, ResetCounterCommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ResetCounter: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// The 16-bit counter comes back low byte first and is signed, so values above 32767 show
        /// as negative.
        /// </summary>
        public Int16 ReadCounter(Int32 FTHandle, ref UInt32 Error) 
        {
            Int16 Counter = 0;
                // Three-byte reply: low byte, high byte, checksum.
                Byte[] buf = new Byte[3];
                int i = CIterationJ;
                do
                {
                    Error = Write((UInt32)FTHandle, ReadCounterCommand, 0x00, 0x00);
                    if (Error == FT_OK)
                    {
                        Error = Read((UInt32)FTHandle, ref buf);
                        if (Error == FT_OK)
                        {
                            // Example: 0xE8,0x03 gives 1000, and 0x00,0x80 gives -32768.
                            Counter = (Int16)(buf[1] << 8);
                            Counter = (Int16)(Counter + buf[0]);
                        }
                    }
                    i--;
                } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ReadCounter: Wystąpił błąd numer: " + Error.ToString());
            }

            return Counter;
        }

        /// <summary>
        /// Argument is split low byte then high byte, so 300 (0x012C) goes out as 0x2C,0x01. Both
        /// rotation commands and the counter limits use the same split.
        /// </summary>
        public void SetCounterDebounceTime(Int32 FTHandle, UInt16 DebounceTime, ref UInt32 Error)
        {
            Byte S1 = (Byte)DebounceTime;
            Byte S2 = (Byte)(DebounceTime >> 8);

            int i = CIterationJ;

            do
            {
                // The board's acknowledge is the only sign that the value was accepted; no method
                // here reads the debounce time back.
                Error = Write((UInt32)FTHandle, SetCounterDebounceTimeCommand, S1, S2);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("SetCounterDebounceTime: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Step is split low byte first as in SetCounterDebounceTime, so 500 (0x01F4) is sent as
        /// 0xF4,0x01. The method returns once the board acknowledges the packet; nothing here waits
        /// for the motion.
        /// </summary>
        public void CCWRotation(Int32 FTHandle, UInt16 Step, ref UInt32 Error)
        {
            Byte S1 = (Byte)Step;
            Byte S2 = (Byte)(Step >> 8);

            int i = CIterationJ;

            do
            {              
                Error = Write((UInt32)FTHandle, CCWRotationCommand, S1, S2);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            
            if (Error != FT_OK)
            {
                WriteToLog("CCWRotation: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Same packet as CCWRotation with the other command byte; only the command byte selects
        /// the direction.
        /// </summary>
        public void CWRotation(Int32 FTHandle, UInt16 Step, ref UInt32 Error)
        {
            Byte S1 = (Byte)Step;
            Byte S2 = (Byte)(Step >> 8);

            int i = CIterationJ;

            do
            {
            Error = Write((UInt32)FTHandle, CWRotationCommand, S1, S2);
            i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("CWRotation: Wystąpił błąd numer: " + Error.ToString());
            }

        }

        /// <summary>
        /// Negative limits go out in two's complement, so -1 is sent as 0xFF,0xFF.
        /// </summary>
        public void SetCounterMax(Int32 FTHandle, Int16 Max, ref UInt32 Error)
        {
            Byte S1 = (Byte)Max;
            Byte S2 = (Byte)(Max >> 8);

            int i = CIterationJ;
            do
            {
                // Example: Max 1000 goes out as 0xE8,0x03, and ReadCounterMax decodes the same
                // bytes back to 1000.
                Error = Write((UInt32)FTHandle, SetCounterMaxCommand, S1, S2);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("SetCounterMax: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Reads the limit set by SetCounterMax, with the same 3-byte layout and decoding as
        /// ReadCounter. Returns 0 when every pass fails.
        /// </summary>
        public Int16 ReadCounterMax(Int32 FTHandle, ref UInt32 Error) 
        {
            Int16 Counter = 0;

            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, ReadCounterMaxCommand, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    // The reply buffer is allocated fresh on each pass, so bytes from a failed
                    // pass are not carried into the next.
                    Byte[] buf = new Byte[3];
                    Error = Read((UInt32)FTHandle, ref buf);
                    if (Error == FT_OK)
                    {
                        Counter = (Int16)(buf[1] << 8);
                        Counter = (Int16)(Counter + buf[0]);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterMax: Wystąpił błąd numer: " + Error.ToString());
            }

            return Counter;
        }

        /// <summary>
        /// Counterpart of SetCounterMin. A limit of -1 set there reads back as 0xFF,0xFF and
        /// decodes to -1.
        /// </summary>
        public Int16 ReadCounterMin(Int32 FTHandle, ref UInt32 Error)
        {
            Int16 Counter = 0;

            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, ReadCounterMinCommand, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] buf = new Byte[3];
                    Error = Read((UInt32)FTHandle, ref buf);
                    if (Error == FT_OK)
                    {
                        Counter = (Int16)(buf[1] << 8);
                        Counter = (Int16)(Counter + buf[0]);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterMin: Wystąpił błąd numer: " + Error.ToString());
            }

            return Counter;
        }

        /// <summary>
        /// Uses the same split as SetCounterMax, so Min -2 is sent as 0xFE,0xFF.
        /// </summary>
        public void SetCounterMin(Int32 FTHandle, Int16 Min, ref UInt32 Error)
        {
            Byte S1 = (Byte)Min;
            Byte S2 = (Byte)(Min >> 8);

            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, SetCounterMinCommand, S1, S2);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("SetCounterMin: Wystąpił błąd numer: " + Error.ToString());
            }
        }


        /// <summary>
        /// Needs no handle and sends nothing to the board.
        /// </summary>
        public double ReadVersionDll()
        {
            return CVersion;
        }

        /// <summary>
        /// Maps the single reply byte b to (b - 1) / 10 + 1, so 11 reads as 2.0 and 1 as 1.0.
        /// Returns 0 when every try fails.
        /// </summary>
        public double ReadVersionFirmware(Int32 FTHandle, ref UInt32 Error)
        {
            double Version = 0;


            int i = CIterationJ;
            do
            {
            Error = Write((UInt32)FTHandle, ReadVersionFirmwareCommand, 0x00, 0x00);
            if (Error == FT_OK)
            {    
                Byte[] buf = new Byte[2];
                Error = Read((UInt32)FTHandle, ref buf);
                    if (Error == FT_OK)
                {
                    // A reply byte of 0 gives -1 before the division and so 0.9; a reply byte of
                    // 15 gives 2.4.
                    Version = (System.Convert.ToDouble(buf[0] - 1) / 10) + 1;
                }
            }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ReadVersionFirmware: Wystąpił błąd numer: " + Error.ToString());
            }
            
            return Version;
        }


        /// <summary>
        /// Returns the single status byte unchanged. A fully failed call also returns 0, so only
        /// Error tells the two cases apart.
        /// </summary>
        public Byte READSTATUS(Int32 FTHandle, ref UInt32 Error)
        {
            byte Status = 0;

            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READSTATUSCommand, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] buf = new Byte[2];
                    Error = Read((UInt32)FTHandle, ref buf);
                    if (Error == FT_OK)
                    {
                        Status = buf[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READSTATUS: Wystąpił błąd numer: " + Error.ToString());
            }

            return Status;
        }


        /// <summary>
        /// The reply's four data bytes are read as a float in the host's byte order. The other
        /// float readers below use the same layout.
        /// </summary>
        public float READTEMP1(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READTEMP1Command, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        // BitConverter reads bytes 0 to 3, and byte 4 is the checksum Read has
                        // already checked. On a little-endian host, 0x00,0x00,0x80,0x3F gives
                        // 1.0f.
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READTEMP1: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Same exchange and decoding as READTEMP1, with command 0x21.
        /// </summary>
        public float READTEMP2(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READTEMP2Command, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READTEMP2: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Same exchange and decoding as READTEMP1, with command 0x22.
        /// </summary>
        public float READTEMP3(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READTEMP3Command, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READTEMP3: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Same exchange and decoding as READTEMP1, with command 0x23.
        /// </summary>
        public float READTEMP4(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READTEMP4Command, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READTEMP4: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Same exchange and decoding as READTEMP1, with command 0x24.
        /// </summary>
        public float READTEMP5(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READTEMP5Command, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READTEMP5: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Returns one data byte from a 2-byte reply whose checksum must equal that byte. It
        /// returns 0 when every pass fails.
        /// </summary>
        public byte READDSCNT(Int32 FTHandle, ref UInt32 Error)
        {
            byte Data = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READDSCNTCommand, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] buf = new Byte[2];
                    Error = Read((UInt32)FTHandle, ref buf);
                    if (Error == FT_OK)
                    {
                        Data = buf[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READDSCNT: Wystąpił błąd numer: " + Error.ToString());
            }

            return Data;
        }

        /// <summary>
        /// Unlike ReadAllDigital, which decodes four bytes, this command gets a single byte back,
        /// and its checksum must repeat that byte.
        /// </summary>
        public byte READDIGITAL(Int32 FTHandle, ref UInt32 Error)
        {
            byte Data = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READDIGITALCommand, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] buf = new Byte[2];
                    Error = Read((UInt32)FTHandle, ref buf);
                    if (Error == FT_OK)
                    {
                        Data = buf[0];
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READDIGITAL: Wystąpił błąd numer: " + Error.ToString());
            }
            return Data;
        }

        /// <summary>
        /// Decodes a float from a 5-byte reply in the same way as READTEMP1.
        /// </summary>
        public float READHUM(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READHUMCommand, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READHUM: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Decodes a float in the same way as READTEMP1; it returns 0 when every pass fails.
        /// </summary>
        public float READTEMPHUM(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READTEMPHUMCommand, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READTEMPHUM: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Returns a float decoded as in READTEMP1, unlike ReadAnalogChannel, which decodes an
        /// Int16 from two bytes.
        /// </summary>
        public float READANALOG1(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READANALOG1Command, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READANALOG1: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Same as READANALOG1, with command 0x2A.
        /// </summary>
        public float READANALOG2(Int32 FTHandle, ref UInt32 Error)
        {
            float RData = 0;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READANALOG2Command, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] Data = new Byte[5];

                    Error = Read((UInt32)FTHandle, ref Data);
                    if (Error == FT_OK)
                    {
                        RData = BitConverter.ToSingle(Data, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READANALOG2: Wystąpił błąd numer: " + Error.ToString());
            }
            return RData;
        }

        /// <summary>
        /// Like ReadDigitalChannel, this returns true when every try fails.
        /// </summary>
        public Boolean READ230(Int32 FTHandle, ref UInt32 Error)
        {
            Boolean Data = true;
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, READ230Command, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Byte[] buf = new Byte[2];
                    Error = Read((UInt32)FTHandle, ref buf);
                    
                    if (Error == FT_OK)
                    {
                        if (buf[0] == 0x00)
                            Data = false;
                        else
                            Data = true;
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("READ230: Wystąpił błąd numer: " + Error.ToString());
            }

            return Data;
        }

        /// <summary>
        /// Sends the command with zero arguments; the acknowledge is the only result. DAUTOCLOSE
        /// sends its own command in the same way.
        /// </summary>
        public void EAUTOCLOSE(Int32 FTHandle, ref UInt32 Error) 
        {
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, EAUTOCLOSECommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("EAUTOCLOSE: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Sends command 0x2D with zero arguments and retries until it is acknowledged.
        /// </summary>
        public void DAUTOCLOSE(Int32 FTHandle, ref UInt32 Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, DAUTOCLOSECommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("DAUTOCLOSE: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Sends command 0x2E with zero arguments; only the acknowledge comes back.
        /// </summary>
        public void EPOSSAVE(Int32 FTHandle, ref UInt32 Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, EPOSSAVECommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("EPOSSAVE: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Sends command 0x2F with zero arguments; only the acknowledge comes back.
        /// </summary>
        public void DPOSSAVE(Int32 FTHandle, ref UInt32 Error)
        {
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, DPOSSAVECommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("DPOSSAVE: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Four data bytes read as a signed 32-bit value in the host's byte order.
        /// </summary>
        public Int32 ReadCounterExt(Int32 FTHandle, ref UInt32 Error)
        {
            Int32 Counter = 0;
            Byte[] buf = new Byte[5];
            int i = CIterationJ;
            do
            {
                Error = Write((UInt32)FTHandle, ReadCounterCommandExt, 0x00, 0x00);
                if (Error == FT_OK)
                {
                    Error = Read((UInt32)FTHandle, ref buf);
                    if (Error == FT_OK)
                    {
                        // Example on a little-endian host: data bytes 0x10,0x27,0x00,0x00 give
                        // 10000, and the checksum byte must be 0x10 ^ 0x27 = 0x37.
                        Counter = BitConverter.ToInt32(buf, 0);
                    }
                }
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {
                WriteToLog("ReadCounterExt: Wystąpił błąd numer: " + Error.ToString());
            }

            return Counter;
        }

        /// <summary>
        /// Sends command 0x31 with no arguments; ResetCounter sends a separate command.
        /// </summary>
        public void ResetCounterExt(Int32 FTHandle, ref UInt32 Error)
        {

            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, ResetCounterCommandExt, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("ResetCounterExt: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Returns as soon as the board acknowledges the packet; nothing here waits for the move to
        /// finish.
        /// </summary>
        public void GoHome(Int32 FTHandle, ref UInt32 Error)
        {

            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, GoHomeCommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
            {
                WriteToLog("GoHome: Wystąpił błąd numer: " + Error.ToString());
            }
        }

            /// <summary>
            /// Cycles the USB port, which makes the device re-enumerate, so the handle may need to
            /// be opened again afterwards.
            /// </summary>
            public void FtReset(Int32 FTHandle, ref UInt32 Error)
        {
            // Not retried: a single FT_CyclePort call, whose status is passed straight out.
            Error = FT_CyclePort((UInt32)FTHandle);
            if (Error != FT_OK)
            {
                WriteToLog("FtReset: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Only sends command 0x49 and waits for the acknowledge; no firmware data passes through
        /// this method.
        /// </summary>
        public void UpdateFirmware(Int32 FTHandle, ref UInt32 Error)
        {

            int i = CIterationJ;

            do
            {
                Error = Write((UInt32)FTHandle, UPDATEFIRMWARECommand, 0x00, 0x00);
                i--;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
            {

                WriteToLog("UpdateFirmware: Wystąpił błąd numer: " + Error.ToString());
            }
        }

        /// <summary>
        /// Writes a line only when DCM.log already exists in the current directory, so logging is
        /// off until that file is created. The path is relative to the working directory, not to
        /// the library.
        /// </summary>
        private void WriteToLog(string Message)
        {

            // File.Exists also returns false for a path it cannot access, so logging stops without
            // any error in that case too.
            if (File.Exists("DCM.log"))
            {
                // DateTime.Now.ToString uses the current culture's format, so timestamps look
                // different on different machines. Error is logged as a decimal number, so 35
                // means acknowledge byte 5.
                File.AppendAllText("DCM.log", DateTime.Now.ToString() + " " + Message + Environment.NewLine);
            }
        }
               
    }
}
