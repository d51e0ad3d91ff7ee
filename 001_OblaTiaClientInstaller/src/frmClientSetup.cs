/*
 * Records, under the current user's registry key, the folder above this program's "Client Setup"
 * startup folder as SharedDirectory, then starts setup.exe from the startup folder and closes the
 * form. This runs as soon as the form loads, and the Next button runs the same path. SaveSetting
 * builds the key path and returns false instead of throwing.
 */
using System;
using System.Windows.Forms;
using Microsoft.Win32;

namespace OblaTia_Client_Installer
{
    public partial class frmClientSetup
    {
        private void btnNext_Click(object sender, EventArgs e)
        {
            string StartupDir = Application.StartupPath;
            // Removes every "Client Setup" behind the platform's directory separator, case-sensitive,
            // so "D:\OblaTia\Client Setup" becomes "D:\OblaTia", and "/srv/OblaTia/Client Setup"
            // becomes "/srv/OblaTia".
            string SharedDir = StartupDir.Replace(System.IO.Path.DirectorySeparatorChar + "Client Setup", "");
            SaveSetting("OblaTia", "SharedDirectory", SharedDir);
            System.Diagnostics.Process.Start(StartupDir + @"\setup.exe");
            Close();
        }

        private void frmClientSetup_Load(object sender, EventArgs e)
        {
            // Pinning both limits to the current Size stops the window from being resized.
            MinimumSize = Size;
            MaximumSize = Size;
            // The event args are null here, which is fine because btnNext_Click never reads them,
            // so the form saves, launches and closes without waiting for a click.
            btnNext_Click(this, null);
        }

        private bool SaveSetting(string ProductName, string KeyName, string KeyValue)
        {
            // The trailing backslash makes the key SOFTWARE\OblaTia\ under the current user.
            AddSlashIfMissing(ref ProductName);

            string KeyFolderName = @"SOFTWARE\" + ProductName;
            try
            {
                // CreateSubKey opens the key if it already exists, so repeated runs overwrite
                // SharedDirectory rather than fail.
                var newSubKey = Registry.CurrentUser.CreateSubKey(KeyFolderName);
                newSubKey.SetValue(KeyName, KeyValue);
                newSubKey.Close();
                Registry.CurrentUser.Close();
            }
            catch (Exception)
            {
                // Any registry error, such as denied access, ends here and yields false.
                return false;
            }

            return true;
        }

        private void AddSlashIfMissing(ref string KeyFolderName)
        {
            if (!KeyFolderName.EndsWith(@"\"))
                KeyFolderName = KeyFolderName + @"\";
        }
    }
}
