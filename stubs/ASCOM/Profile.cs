// Stand-in for the ASCOM Platform's profile store (ASCOM.Helper.Profile): drivers register under their
// device type, and keep named values, in the current user's registry (Mono keeps it in ~/.mono/registry),
// at Software\ASCOM\<device type> Drivers\<driver id>[\<subkey>].
using Microsoft.Win32;

namespace ASCOM.Helper
{
    public class Profile
    {
        public string DeviceTypeV { get; set; }

        string Path(string id, string subKey = "") =>
            @"Software\ASCOM\" + DeviceTypeV + @" Drivers\" + id + (string.IsNullOrEmpty(subKey) ? "" : @"\" + subKey);

        public void Register(string id, string description)
        {
            using (var k = Registry.CurrentUser.CreateSubKey(Path(id))) k.SetValue("", description);
        }

        public void Unregister(string id) => Registry.CurrentUser.DeleteSubKeyTree(Path(id), false);

        public bool IsRegistered(string id)
        {
            using (var k = Registry.CurrentUser.OpenSubKey(Path(id))) return k != null;
        }

        public string GetValue(string id, string name, string subKey = "", string defaultValue = "")
        {
            using (var k = Registry.CurrentUser.OpenSubKey(Path(id, subKey)))
                return k?.GetValue(name)?.ToString() ?? defaultValue;
        }

        public void WriteValue(string id, string name, string value, string subKey = "")
        {
            using (var k = Registry.CurrentUser.CreateSubKey(Path(id, subKey))) k.SetValue(name, value);
        }
    }
}
