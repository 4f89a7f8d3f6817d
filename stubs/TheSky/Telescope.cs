// Stand-in for the telescope and object-information scripting objects of the planetarium programs
// TheSky6 (TheSky6Library) and TheSkyX (THESKYXADAPTORLib), with the members Class_Telescope calls
// late-bound. Each program drives one plain mount, which all its objects share: a slew moves it at once,
// an asynchronous one reports IsSlewComplete = 0 for as long as a mount turning SlewRate degrees a second
// would take. GetRaDec and GetAzAlt fill dRa/dDec and dAz/dAlt from it. The selected object of the
// object information is the mount's last slew target: its name and its position.
using System;

namespace TheSkyStubs
{
    public class Mount
    {
        internal bool Connected, Tracking, Async;
        internal double Ra, Dec, Az, Alt;
        internal int Side = -1, Focuser;
        internal string Target = "";
        internal DateTime SlewEnd;
    }

    public abstract class RASCOMTele
    {
        const double SlewRate = 10;
        protected readonly Mount M;

        protected RASCOMTele(Mount mount) { M = mount; }

        public int IsConnected => M.Connected ? 1 : 0;
        public int IsTracking => M.Tracking ? 1 : 0;
        public int IsSlewComplete => DateTime.UtcNow < M.SlewEnd ? 0 : 1;
        public double dRa { get; private set; }
        public double dDec { get; private set; }
        public double dAz { get; private set; }
        public double dAlt { get; private set; }

        public void Connect() => M.Connected = true;
        public void Disconnect() => M.Connected = false;
        public void SetTracking(long on, int ignoreRates, double raRate, double decRate) => M.Tracking = on != 0;
        public void GetRaDec() { dRa = M.Ra; dDec = M.Dec; }
        public void GetAzAlt() { dAz = M.Az; dAlt = M.Alt; }

        // As Class_Telescope uses it: 1 makes the slews that follow synchronous, 0 asynchronous.
        public void Asynchronous(int value) => M.Async = value == 0;

        public void SlewToRaDec(double ra, double dec, string name)
        {
            Took(Math.Max(Math.Abs(ra - M.Ra) * 15, Math.Abs(dec - M.Dec)));
            M.Ra = ra; M.Dec = dec; M.Target = name;
        }

        public void SlewToAzAlt(double az, double alt, string name)
        {
            Took(Math.Max(Math.Abs(az - M.Az), Math.Abs(alt - M.Alt)));
            M.Az = az; M.Alt = alt; M.Target = name;
            M.Side = az < 180 ? 0 : 1;
        }

        // The mount stops where it is.
        public void Park() => M.Tracking = false;

        // Home is where both axes read zero.
        public void FindHome() => SlewToAzAlt(0, 0, "");

        public void FocusInFast() => M.Focuser -= 100;
        public void FocusOutFast() => M.Focuser += 100;
        public void FocusInSlow() => M.Focuser -= 10;
        public void FocusOutSlow() => M.Focuser += 10;

        void Took(double degrees) => M.SlewEnd = M.Async ? DateTime.UtcNow.AddSeconds(degrees / SlewRate) : DateTime.UtcNow;
    }

    public abstract class ObjectInformation
    {
        readonly Mount m;

        protected ObjectInformation(Mount mount) { m = mount; }

        // 0: name, 54: right ascension, 55: declination, 58: azimuth, 59: altitude; others are not kept.
        public object Property(int index)
        {
            switch (index)
            {
                case 0: return m.Target;
                case 54: return m.Ra;
                case 55: return m.Dec;
                case 58: return m.Az;
                case 59: return m.Alt;
                default: return "";
            }
        }
    }
}

namespace TheSky6Library
{
    public class TheSkyRASCOMTeleClass : TheSkyStubs.RASCOMTele
    {
        internal static readonly TheSkyStubs.Mount Sky = new TheSkyStubs.Mount();

        public TheSkyRASCOMTeleClass() : base(Sky) { }

        // -1 unknown, 0 east, 1 west, as the ASCOM pier side.
        public int SideOfPier() => M.Side;
    }

    public class ObjectInformationClass : TheSkyStubs.ObjectInformation
    {
        public ObjectInformationClass() : base(TheSkyRASCOMTeleClass.Sky) { }
    }
}

namespace THESKYXADAPTORLib
{
    public class RASCOMTeleClass : TheSkyStubs.RASCOMTele
    {
        internal static readonly TheSkyStubs.Mount Sky = new TheSkyStubs.Mount();

        public RASCOMTeleClass() : base(Sky) { }

        // Command 11 answers the pier side: -1 unknown, 0 east, 1 west.
        public object DoCommand(int command, string argument)
        {
            if (command == 11) return M.Side;
            throw new NotSupportedException("Command " + command);
        }
    }

    public class ObjectInformation6Class : TheSkyStubs.ObjectInformation
    {
        public ObjectInformation6Class() : base(RASCOMTeleClass.Sky) { }
    }
}
