using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Security;
using Microsoft.Win32;
using System.Runtime.InteropServices;
using System.Text;

namespace K3LocalReadTheWebHost
{
  /// <summary>
  /// Analyze registry entries to determine if specific types of K3 products exist.
  /// </summary>
  internal class ProductIdentifier
  {
    /// <summary>
    /// Each edition check reads values under HKLM\Software\DALNELIO\1403. Every value in a matrix
    /// must match for the check to pass.
    /// </summary>
    private const string K3000_VERSION_KEY = "1403";
    private const string BASE_KEY = @"Software\DALNELIO\";
    private const string BRIVODOR_TARGET_KEY = @"Software\Brivodor\TELSAVIATools";

    private const int DEMO_POSITIVE = 13579135;
    private const int DEMO_NEGATIVE = 24680246;
    private const int READ_POSITIVE = 12457801;
    private const int READ_NEGATIVE = 23568912;
    private const int COLOR_POSITIVE = 34561234;
    private const int COLOR_NEGATIVE = 45672345;
    private const int NET_POSITIVE = 80246802;
    private const int NET_NEGATIVE = 91357913;
    private const int WEB_POSITIVE = 42082086;
    private const int WEB_NEGATIVE = 53193197;
    private const int USB_POSITIVE = 26048260;
    private const int USB_NEGATIVE = 15937159;

    private const string DEMO_KEY = "EnvironUse";
    private const string READ_KEY = "EnvironLog";
    private const string COLOR_KEY = "EnvironMap";
    private const string NET_CLIENT_KEY = "EnvironNode";
    private const string WEB_KEY = "EnvironSet";
    private const string USB_KEY = "EnvironKey";

    /// <summary>
    /// Each matrix maps a registry value name to the number expected after XOR with the machine's
    /// magic number.
    /// </summary>
    Dictionary<string, int> _standAloneTestMatrix = new Dictionary<string, int>()
      {
        { READ_KEY, READ_NEGATIVE },
        { COLOR_KEY, COLOR_POSITIVE },
        { NET_CLIENT_KEY, NET_NEGATIVE },
        { WEB_KEY, WEB_NEGATIVE },
        { USB_KEY, USB_NEGATIVE }
      };

    Dictionary<string, int> _webLicenseTestMatrix = new Dictionary<string, int>()
      {
        { DEMO_KEY, DEMO_NEGATIVE },
        { NET_CLIENT_KEY, NET_NEGATIVE },
        { WEB_KEY, WEB_POSITIVE },
        { USB_KEY, USB_NEGATIVE }
      };

    Dictionary<string, int> _netLicenseTestMatrix = new Dictionary<string, int>()
      {
        { DEMO_KEY, DEMO_NEGATIVE },
        { NET_CLIENT_KEY, NET_POSITIVE }
      };

    [DllImport("kernel32", CharSet = CharSet.Unicode)]
    static extern int GetPrivateProfileString(string Section, string Key, string Default, StringBuilder RetVal, int Size, string FilePath);

    /// <summary>
    /// The loop stops at the first value that does not match.
    /// </summary>
    public bool TestForWebLicenseProduct()
    {
      int val = GetMagicNumber();

      foreach (string key in _webLicenseTestMatrix.Keys)
      {
        if (!TestRegistryMatch(key, _webLicenseTestMatrix[key], val))
          return false;
      }

      return true;
    }

    public bool TestForNetLicenseProduct()
    {
      int val = GetMagicNumber();

      foreach (string key in _netLicenseTestMatrix.Keys)
      {
        if (!TestRegistryMatch(key, _netLicenseTestMatrix[key], val))
          return false;
      }

      return true;
    }

    public bool TestForStandAloneProduct()
    {
      int val = GetMagicNumber();

      foreach (string key in _standAloneTestMatrix.Keys)
      {
        if (!TestRegistryMatch(key, _standAloneTestMatrix[key], val))
          return false;
      }

      return true;
    }

    public bool TestForStandAloneProductWithMultipleUsers()
    {
      bool ret = false;
      if (TestForStandAloneProduct())
      {
        //Looking for DALNELIO User Underneath Windows User
        string str = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments), @"DALNELIO\K3000CommonSettings.k3s");
        if (File.Exists(str))
        {
          // bool.Parse accepts only "True" or "False", ignoring case. "False" is the default when
          // the entry is missing.
          StringBuilder sb = new StringBuilder(255);// Get the maximum allowed number of characters from the value
          GetPrivateProfileString("User", "DALNELIOUserUnderneathWinUser", "False", sb, 255, str);
          ret = bool.Parse(sb.ToString());
        }
      }

      return ret;
    }
          
    public bool TestForBrivodorInstallation()
    {
      bool ret = false;

      // Only the presence of the key is checked. Its contents are never read.
      RegistryKey brivodorKey = Registry.LocalMachine.OpenSubKey(BRIVODOR_TARGET_KEY, false);

      if (brivodorKey != null)
        ret = true;

      return ret;
    }

    /// <summary>
    /// Determine whether or not a registry key's value is what
    /// it should be based on the 'magic' number calculated from
    /// the machine's installation date.
    /// </summary>
    /// <param name="key">The registry key whose value will be tested.</param>
    /// <param name="expected">The expected value for the key.</param>
    /// <param name="magic">The calculated 'magic' number for this machine.</param>
    /// <returns>true if key's value is what it should be, otherwise false.</returns>
    private bool TestRegistryMatch(string key, int expected, int magic)
    {
      // A missing key returns false. A missing value makes GetValue return null, so ToString
      // throws instead.
      RegistryKey regKey = Registry.LocalMachine.OpenSubKey(BASE_KEY + K3000_VERSION_KEY, false);
      if (regKey == null)
        return false;

      int actual = int.Parse(regKey.GetValue(key).ToString());
      // A value passes when the stored number XOR the magic number equals the expected number.
      return (expected == (actual ^ magic));
    }

    /// <summary>
    /// Generate a 'magic' number for this machine based on environment
    /// and installation information.
    /// </summary>
    /// <returns>An int to be used in the computation of certain registry key values.</returns>
    private int GetMagicNumber()
    {
      //Default value used if the installation date registry value doesn't exist
      string str = "1225453015";

      RegistryKey installationRegKey = Registry.LocalMachine.OpenSubKey(BASE_KEY, false);

      if (installationRegKey != null)
      {
        object timeStamp = installationRegKey.GetValue("InstallDateTime");

        if (timeStamp != null)
        {
          DateTime testDate;
          string str2 = timeStamp.ToString();
          // The invariant culture keeps parsing of the stored date independent of the user's
          // regional settings.
          CultureInfo currentCulture = CultureInfo.InvariantCulture;
          if (DateTime.TryParse(str2, currentCulture, DateTimeStyles.None, out testDate))
            str = testDate.ToString("MdssmmHH");
        }
      }

      // The result has at most 10 digits and fits in an int. For example, 12/31 at 23:59:59 gives
      // 1231595923.
      int val = int.Parse(str);
      return val;
    }
  }
}
