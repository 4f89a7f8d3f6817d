using System;

using System.Runtime.InteropServices;
using DCMClass = DCMlib_v2_0.DCMClass_v2_0;
using System.IO;

namespace update_act
{
    class Program
    {
        //------------- imports of 2xx library needed to get COM port --------------
        [DllImport("ftd2xx.dll", CallingConvention = CallingConvention.StdCall)]
        private static extern uint FT_GetComPortNumber(uint FTHandle, ref Int16 ReadTimeout);

        //------------------- main ------------------------
        public static int Main(string[] args) {
            DCMClass ftClass = new DCMClass();
            byte[][] serial = new byte[8][];
            int PrimaryHandle = 0;
            uint uiStatus = 0;
            int iDCMCount = 0;


            // Find the device
            iDCMCount = ftClass.FindDevices(ref serial, ref uiStatus);
			if (iDCMCount < 1) {
				Console.WriteLine("Error: Can't find connected DCM devices");
				return 1;
			}

            // Open devices
            PrimaryHandle = ftClass.OpenDevices(ref serial[0], ref uiStatus);
            Console.Write("DCM device found: Handle - ");
            Console.WriteLine(Convert.ToString(PrimaryHandle));


            // Put device into update state
            Console.WriteLine("Entring update mode");
            if (args.Length > 0)
            {
                // Update mode is entered only when exactly one device is found. Otherwise the tool
                // goes straight on to the port lookup.
                if (iDCMCount == 1 && args[0] == "rotary")
                {

                    if (args.Length > 1 && args[1] == "serial")
                        ftClass.UpdateRotaryFirmwareSerial(PrimaryHandle, ref uiStatus);
                    if (args.Length > 1 && args[1] == "rf")
                        ftClass.UpdateRotaryFirmwareRF(PrimaryHandle, ref uiStatus);


                    // If the second argument is neither "serial" nor "rf", no rotary call is made,
                    // so this checks the status left by OpenDevices.
                    if (uiStatus != 0)
					{
						Console.WriteLine("Error entring rotary update mode");
						return 1;
					}
					Console.WriteLine("Rotary update mode activeted");
				}
            }else
            {
                if (iDCMCount == 1)
                {
                    ftClass.UpdateFirmware(PrimaryHandle, ref uiStatus);
                    if (uiStatus != 0)
                    {
                        Console.WriteLine("Error entring update mode");
                        return 1;
                    }
                    Console.WriteLine("Update mode activeted");
                }
            }

            // Get COM port number
            Console.WriteLine("Reading COM port number.");
            Int16 temp = 0;
            // The cast is checked, so a negative handle throws OverflowException instead of
            // passing a wrapped value to the driver. A nonzero return is a driver status error;
            // the tool then skips the port file and exits with 1.
            if (FT_GetComPortNumber(checked((uint)PrimaryHandle), ref temp) != 0)
            {
                Console.WriteLine(" FT_GetComPortNumber FAILED!");
                return 1;
            }
            else
            {
                // The driver reports -1 when no COM port is assigned to the device.
                if (temp == -1)
                {
                    Console.WriteLine(" No COM port assigned");
                    return 1;
                }
				// The file is overwritten each run. For a port number of 5 it holds "COM5", with
				// no newline.
				StreamWriter SW = new StreamWriter("portcom.txt", false);
 				SW.Write("COM");
				SW.Write(Convert.ToString(temp));
				SW.Flush();
				SW.Close();
            }

			return 0;
        }
    }
}
