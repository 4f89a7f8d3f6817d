// Stand-in for the ASCOM telescope hub that Class_Telescope reaches with GetObject("", "Hub.Telescope"):
// a plain mount with the members Class_Telescope calls late-bound. Like a hub, every instance drives one
// and the same mount. A slew moves it at once; an asynchronous slew reports Slewing for as long as a
// mount turning SlewRate degrees a second would take.
using System;
using System.Runtime.InteropServices;
using ASCOM.Interface;

namespace Hub
{
    [ComVisible(true), ProgId("Hub.Telescope")]
    public class Telescope
    {
        const double SlewRate = 10;
        static bool connected, tracking, atPark;
        static double ra, dec, alt, az;
        static PierSide side = PierSide.pierUnknown;
        static DateTime slewEnd;
        static TimeSpan clockOffset;

        public bool Connected { get => connected; set => connected = value; }
        public string Name => "Hub telescope";
        public bool CanPark => true;
        public bool CanSlew => true;
        public bool CanSlewAsync => true;
        public bool Tracking { get => tracking; set => tracking = value; }
        public double RightAscension => ra;
        public double Declination => dec;
        public double Altitude => alt;
        public double Azimuth => az;
        public PierSide SideOfPier => side;
        public bool AtPark => atPark;
        public bool Slewing => DateTime.UtcNow < slewEnd;
        public DateTime UTCDate { get => DateTime.UtcNow + clockOffset; set => clockOffset = value - DateTime.UtcNow; }

        public void SlewToAltAz(double Azimuth, double Altitude) => MoveAltAz(Azimuth, Altitude, false);
        public void SlewToAltAzAsync(double Azimuth, double Altitude) => MoveAltAz(Azimuth, Altitude, true);
        public void SlewToCoordinates(double RightAscension, double Declination) => MoveRaDec(RightAscension, Declination, false);
        public void SlewToCoordinatesAsync(double RightAscension, double Declination) => MoveRaDec(RightAscension, Declination, true);

        public void Park() { tracking = false; atPark = true; }
        public void UnPark() => atPark = false;

        // Home is where both axes read zero.
        public void FindHome()
        {
            NotParked();
            MoveAltAz(0, 0, false);
        }

        // The plain mount has nothing to set up.
        public void SetupDialog() { }

        static void NotParked()
        {
            if (atPark) throw new InvalidOperationException("The telescope is parked");
        }

        static void MoveAltAz(double toAz, double toAlt, bool async)
        {
            NotParked();
            Took(Math.Max(Math.Abs(toAz - az), Math.Abs(toAlt - alt)), async);
            az = toAz;
            alt = toAlt;
            side = toAz < 180 ? PierSide.pierEast : PierSide.pierWest;
        }

        static void MoveRaDec(double toRa, double toDec, bool async)
        {
            NotParked();
            Took(Math.Max(Math.Abs(toRa - ra) * 15, Math.Abs(toDec - dec)), async);
            ra = toRa;
            dec = toDec;
        }

        static void Took(double degrees, bool async) =>
            slewEnd = async ? DateTime.UtcNow.AddSeconds(degrees / SlewRate) : DateTime.UtcNow;
    }
}
