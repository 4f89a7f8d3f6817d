// Stand-in for the ASCOM Platform's driver interface library (ASCOM.Interface): the dome interface that
// Dome.vb implements, with the members it implements, and the two enums the driver uses.
using System.Collections;

namespace ASCOM.Interface
{
    public enum PierSide { pierUnknown = -1, pierEast = 0, pierWest = 1 }

    public enum ShutterState { shutterOpen, shutterClosed, shutterOpening, shutterClosing, shutterError }

    public interface IDome
    {
        void AbortSlew();
        double Altitude { get; }
        bool AtHome { get; }
        bool AtPark { get; }
        double Azimuth { get; }
        bool CanFindHome { get; }
        bool CanPark { get; }
        bool CanSetAltitude { get; }
        bool CanSetAzimuth { get; }
        bool CanSetPark { get; }
        bool CanSetShutter { get; }
        bool CanSlave { get; }
        bool CanSyncAzimuth { get; }
        void CommandBlind(string Command);
        bool CommandBool(string Command);
        string CommandString(string Command);
        bool Connected { get; set; }
        string Description { get; }
        string DriverInfo { get; }
        string DriverVersion { get; }
        void FindHome();
        short InterfaceVersion { get; }
        string Name { get; }
        void CloseShutter();
        void OpenShutter();
        void Park();
        void SetPark();
        void SetupDialog();
        ShutterState ShutterStatus { get; }
        bool Slaved { get; set; }
        void SlewToAltitude(double Altitude);
        void SlewToAzimuth(double Azimuth);
        bool Slewing { get; }
        void SyncToAzimuth(double Azimuth);
        ArrayList SupportedActions { get; }
    }
}
