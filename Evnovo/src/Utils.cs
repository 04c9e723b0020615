namespace Evnovo
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using System.Management;
    using System.Reflection;
    using Microsoft.Win32;

    /// <summary>
    /// Provides a collection of utility methods.
    /// </summary>
    public class Utils
    {
        /// <summary>
        /// The singleton instance of <see cref="Utils"/>.
        /// </summary>
        public static Utils Instance = new Utils();

        /// <summary>
        /// Validates whether the given string represents a valid integer number.
        /// </summary>
        /// <param name="number">The string to validate.</param>
        /// <returns>True if the string is a valid integer; otherwise, false.</returns>
        public bool IsValidNumber(string number)
        {
            // Unlike ConvertTo, this parses with the current culture. A null string converts to 0
            // without throwing, so null counts as valid.
            try
            {
                Convert.ToInt32(number);
                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Converts the specified string to an integer. If the conversion fails, returns 0.
        /// </summary>
        /// <param name="text">The string to convert.</param>
        /// <returns>The integer representation of the string, or 0 if conversion fails.</returns>
        public int ConvertTo(string text)
        {
            // The literal 0 binds to the int overload. Passing 0L or 0.0 would pick the long or
            // double overload instead.
            return this.ConvertTo(text, 0);
        }

        /// <summary>
        /// Converts the specified string to an integer. If the conversion fails, returns the default value.
        /// </summary>
        /// <param name="text">The string to convert.</param>
        /// <param name="defaultvalue">The value to return if conversion fails.</param>
        /// <returns>The integer representation of the string, or the default value if conversion fails.</returns>
        public int ConvertTo(string text, int defaultvalue)
        {
            try
            {
                // Convert.ToInt32 maps null to 0 rather than throwing, so null text gives 0, not
                // defaultvalue. Bad format and overflow fall back to defaultvalue.
                return Convert.ToInt32(text, CultureInfo.InvariantCulture);
            }
            catch
            {
                return defaultvalue;
            }
        }

        /// <summary>
        /// Converts the specified string to an long. If the conversion fails, returns the default value.
        /// </summary>
        /// <param name="text">The string to convert.</param>
        /// <param name="defaultvalue">The value to return if conversion fails.</param>
        /// <returns>The integer representation of the string, or the default value if conversion fails.</returns>
        public long ConvertTo(string text, long defaultvalue)
        {
            try
            {
                // Null text gives 0 here as well. Values outside the long range fall back to
                // defaultvalue.
                return Convert.ToInt64(text, CultureInfo.InvariantCulture);
            }
            catch
            {
                return defaultvalue;
            }
        }

        /// <summary>
        /// Converts the specified string to a double. If the conversion fails, returns the default value.
        /// </summary>
        /// <param name="text">The string to convert.</param>
        /// <param name="defaultvalue">The value to return if conversion fails.</param>
        /// <returns>The double representation of the string, or the default value if conversion fails.</returns>
        public double ConvertTo(string text, double defaultvalue)
        {
            try
            {
                // Invariant culture treats ',' as a group separator, so "1,5" parses as 15 and not
                // 1.5. Null gives 0.
                return Convert.ToDouble(text, CultureInfo.InvariantCulture);
            }
            catch
            {
                return defaultvalue;
            }
        }

        /// <summary>
        /// Converts the specified string to a boolean. If the conversion fails, returns the default value.
        /// </summary>
        /// <param name="text">The string to convert.</param>
        /// <param name="defaultvalue">The value to return if conversion fails.</param>
        /// <returns>The boolean representation of the string, or the default value if conversion fails.</returns>
        public bool ConvertTo(string text, bool defaultvalue)
        {
            if (string.IsNullOrEmpty(text))
            {
                return defaultvalue;
            }

            // Only "true" and "false" in any letter case are recognised. "1", "yes" and text
            // padded with spaces all return defaultvalue.
            if (text.Equals(bool.TrueString, StringComparison.InvariantCultureIgnoreCase))
            {
                return true;
            }

            if (text.Equals(bool.FalseString, StringComparison.InvariantCultureIgnoreCase))
            {
                return false;
            }

            return defaultvalue;
        }

        /// <summary>
        /// Converts the specified string to <typeparamref name="T"/> with the invariant culture. If the conversion fails, returns the default value.
        /// </summary>
        /// <param name="text">The string to convert.</param>
        /// <param name="defaultvalue">The value to return if conversion fails.</param>
        /// <returns>The converted value, or the default value if conversion fails.</returns>
        public T ConvertTo<T>(string text, T defaultvalue)
        {
            try
            {
                return (T)Convert.ChangeType(text, typeof(T), CultureInfo.InvariantCulture);
            }
            catch
            {
                return defaultvalue;
            }
        }

        /// <summary>
        /// Parses a hex string (without 0x) to integer. Returns default value on error.
        /// </summary>
        /// <param name="value">The string to convert.</param>
        /// <param name="def">The value to return on failure.</param>
        /// <returns>Returns the converted value.</returns>
        public int ParseHex(string value, int def)
        {
            try
            {
                // AllowHexSpecifier rejects a "0x" prefix and surrounding spaces. "FF" gives 255,
                // and "FFFFFFFF" gives -1 because it fills all 32 bits. Nine or more significant
                // digits overflow and return def.
                return int.Parse(value, NumberStyles.AllowHexSpecifier, CultureInfo.InvariantCulture);
            }
            catch
            {
                return def;
            }
        }

        /// <summary>
        /// Saves an embedded file resource as a file on the disk.
        /// </summary>
        /// <param name="assembly">The assembly containing the resource.</param>
        /// <param name="source">The namespace of the resource (example: Evnovo.File.txt).</param>
        /// <param name="filename">The name of the file to be created.</param>
        public void SaveResourceFile(Assembly assembly, string source, string filename)
        {
            // The resource name must match the manifest name exactly, including its namespace
            // prefix.
            using (Stream stream = assembly.GetManifestResourceStream(source))
            {
                // FileMode.Create overwrites an existing file of the same name.
                using (FileStream fs = new FileStream(filename, FileMode.Create))
                {
                    byte[] buffer = new byte[1048576];
                    int count;
                    // Read may return fewer bytes than requested, so only count bytes are written
                    // each pass. A return of 0 marks the end.
                    while ((count = stream.Read(buffer, 0, buffer.Length)) > 0)
                    {
                        fs.Write(buffer, 0, count);
                    }
                }
            }
        }

        /// <summary>
        /// Determines if a filename is valid.
        /// </summary>
        /// <param name="name">The filename to check.</param>
        /// <returns>True if valid; otherwise, false.</returns>
        public bool IsValidFilename(string name)
        {
            if (string.IsNullOrEmpty(name))
            {
                return false;
            }

            // Both path separators are in this set, so a name containing a directory part returns
            // false.
            char[] chars = Path.GetInvalidFileNameChars();
            foreach (char c in chars)
            {
                if (name.Contains(c.ToString()))
                {
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Gets this application's execution path.
        /// </summary>
        /// <returns>The application's path.</returns>
        public string AppPath()
        {
            // This is the folder of the running executable, which can differ from the current
            // working directory.
            return Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath);
        }

        /// <summary>
        /// Combines the application path with the given file to form a full path.
        /// </summary>
        /// <param name="filename">The filename to add to the path.</param>
        /// <returns>The combined path.</returns>
        public string AppPath(string filename)
        {
            // If filename is already a rooted path, Path.Combine returns it as is and drops the
            // application folder.
            return Path.Combine(this.AppPath(), filename);
        }

        /// <summary>
        /// Gets the version of the given assembly.
        /// </summary>
        /// <param name="assembly">The assembly to get version information from.</param>
        /// <returns>A version string (example: 1.2.3.4) without the last digit (becomes 1.2.3).</returns>
        public string GetVersion(Assembly assembly)
        {
            try
            {
                string ver = assembly.GetName().Version.ToString();
                int pos = ver.LastIndexOf(".");
                return ver.Substring(0, pos);
            }
            catch
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// Gets the full version (all 4 numbers) for the given assembly.
        /// </summary>
        /// <param name="assembly">The assembly to get version information from.</param>
        /// <returns>A version string (example: 1.2.3.4).</returns>
        public string GetVersionFull(Assembly assembly)
        {
            return assembly.GetName().Version.ToString();
        }

        /// <summary>
        /// Gets the COM ports on this computer.
        /// </summary>
        /// <returns>A collection of ComPort instances.</returns>
        public List<ComPort> GetComPorts()
        {
            return this.GetComPorts(true);
        }

        /// <summary>
        /// Gets the COM ports on this computer.
        /// </summary>
        /// <param name="withDescription">If true, then the com ports with descriptions will be obtained, otherwise without descriptions.</param>
        /// <returns>A collection of ComPort instances.</returns>
        public List<ComPort> GetComPorts(bool withDescription)
        {
            try
            {
                // Any failure while querying WMI falls through to the plain port-name list.
                // Callers therefore still get names when descriptions can't be read.
                if (withDescription)
                {
                    return this.GetComPortsWithDesc();
                }
            }
            catch
            {
            }

            return this.GetComPortsWithoutDesc();
        }

        /// <summary>
        /// Converts the first letter of each word to uppercase and the other letters to lowercase.
        /// </summary>
        /// <param name="value">The string value.</param>
        /// <returns>A string where the first letter of each word is in uppercase.</returns>
        public string FirstCharToUpper(string value)
        {
            if (string.IsNullOrEmpty(value))
            {
                return value;
            }

            char[] array = value.ToCharArray();

            // Only a space starts a new word. "hello WORLD" becomes "Hello World", "jean-luc"
            // becomes "Jean-luc", and tabs or line breaks don't start a new word.
            bool nextIsUpper = true;

            for (int i = 0; i < array.Length; i++)
            {
                if (nextIsUpper)
                {
                    // Invariant casing keeps the result the same whatever the machine's culture
                    // is.
                    array[i] = char.ToUpperInvariant(array[i]);
                }
                else
                {
                    array[i] = char.ToLowerInvariant(array[i]);
                }

                nextIsUpper = array[i] == ' ';
            }

            return new string(array);
        }

        /// <summary>
        /// Calculates the MD5 hash of the given input text.
        /// </summary>
        /// <param name="input">The string to get a MD5 sum of its contents.</param>
        /// <returns>A string with a MD5 hash sum.</returns>
        public string CalculateMD5Hash(string input)
        {
            System.Security.Cryptography.MD5 md5 = System.Security.Cryptography.MD5.Create();
            // ASCII encoding turns every non-ASCII character into '?'. Inputs that differ only in
            // such characters therefore give the same hash.
            byte[] inputBytes = System.Text.Encoding.ASCII.GetBytes(input);
            byte[] hash = md5.ComputeHash(inputBytes);

            System.Text.StringBuilder sb = new System.Text.StringBuilder();
            for (int i = 0; i < hash.Length; i++)
            {
                // "X2" gives two uppercase hex digits per byte, so the 16-byte digest becomes 32
                // characters.
                sb.Append(hash[i].ToString("X2"));
            }

            return sb.ToString();
        }

        /// <summary>
        /// Generates a random password.
        /// </summary>
        /// <returns>A password of 8 characters long.</returns>
        public string GenerateRandomPassword()
        {
            return this.GenerateRandomPassword(null);
        }

        /// <summary>
        /// Generates a random password with the given option criterias.
        /// </summary>
        /// <param name="opts">The password generation options.</param>
        /// <returns>A generated password string.</returns>
        public string GenerateRandomPassword(PasswordOptions opts)
        {
            if (opts == null)
            {
                // These defaults differ from the PasswordOptions constructor. They give 8
                // characters of lowercase and digits, at least one of each, and no
                // unique-character minimum.
                opts = new PasswordOptions
                {
                    RequiredLength = 8,
                    RequiredUniqueChars = 0,
                    RequireDigit = true,
                    RequireLowercase = true,
                    RequireNonAlphanumeric = false,
                    RequireUppercase = false,
                    UseDigit = true,
                    UseLowercase = true,
                    UseUppercase = false,
                    UseNonAlphanumeric = false
                };
            }

            // The code refers to these sets by index: 0 upper, 1 lower, 2 digits, 3
            // non-alphanumeric. Keep that order. The sets leave out I, O, i, l, o and 0.
            string[] requiredChars = new string[]
            {
                "ABCDEFGHJKLMNPQRSTUVWXYZ", // upper
                "abcdefghjkmnpqrstuvwxyz", // lower
                "123456789", // digits
                @"!$?_-" // non alpha
            };

            // CryptoRandom overrides Sample, so Next draws its values from RandomNumberGenerator
            // and not from a time-based seed.
            Random rnd = new CryptoRandom();
            List<char> result = new List<char>();

            // place at least one from each require
            if (opts.RequireUppercase)
            {
                // The upper bound of Next is exclusive, so the insert position lies in 0..Count-1.
                // On an empty list, Next(0, 0) returns 0.
                result.Insert(rnd.Next(0, result.Count), requiredChars[0][rnd.Next(0, requiredChars[0].Length)]);
            }

            if (opts.RequireLowercase)
            {
                result.Insert(rnd.Next(0, result.Count), requiredChars[1][rnd.Next(0, requiredChars[1].Length)]);
            }

            if (opts.RequireDigit)
            {
                result.Insert(rnd.Next(0, result.Count), requiredChars[2][rnd.Next(0, requiredChars[2].Length)]);
            }

            if (opts.RequireNonAlphanumeric)
            {
                result.Insert(rnd.Next(0, result.Count), requiredChars[3][rnd.Next(0, requiredChars[3].Length)]);
            }

            // valid use set
            string valid = string.Empty;
            // Every character in valid is equally likely, so each class is weighted by its size.
            // With lowercase and digits, a digit comes up 9 times in 32.
            if (opts.UseDigit)
            {
                valid += requiredChars[2];
            }

            if (opts.UseUppercase)
            {
                valid += requiredChars[0];
            }

            if (opts.UseLowercase)
            {
                valid += requiredChars[1];
            }

            if (opts.UseNonAlphanumeric)
            {
                valid += requiredChars[3];
            }

            if (string.IsNullOrEmpty(valid))
            {
                // With no Use flag set, every fill character is '0'.
                valid = "0";
            }

            // complete need count
            for (int i = result.Count; i < opts.RequiredLength || (Distinct(result) < opts.RequiredUniqueChars); i++)
            {
                // Required characters count toward RequiredLength. With the built-in defaults, 2
                // required plus 6 filled gives 8. The loop only ends once RequiredUniqueChars
                // distinct characters exist, so that value must stay within what the required
                // picks and valid can supply.
                result.Insert(rnd.Next(0, result.Count), valid[rnd.Next(0, valid.Length)]);
            }

            return new string(result.ToArray());
        }

        /// <summary>
        /// Gets the number of distinctive chars on the list.
        /// </summary>
        /// <param name="chars">The collection of distinctive chars.</param>
        /// <returns>The number of distinctive chars.</returns>
        private int Distinct(List<char> chars)
        {
            // This is a linear search per character, and it is case-sensitive: 'a' and 'A' count
            // as two.
            List<char> result = new List<char>();
            foreach (char c in chars)
            {
                if (!result.Contains(c))
                {
                    result.Add(c);
                }
            }

            return result.Count;
        }

        /// <summary>
        /// Gets the type of the Windows.
        /// </summary>
        /// <returns>The windows type name.</returns>
        public WindowsType GetWindowsType()
        {
            WindowsType enm;
            // Only the enum is kept; the version string is discarded.
            this.GetWindowsVersion(out enm);

            return enm;
        }

        /// <summary>
        /// Gets the version of the Windows. Discussed here: https://stackoverflow.com/questions/199761/how-can-i-detect-operating-system-version-using-c-sharp-on-vista/200132#200132.
        /// </summary>
        /// <returns>The windows version string.</returns>
        public string GetWindowsVersion()
        {
            WindowsType enm;
            return this.GetWindowsVersion(out enm);
        }

        /// <summary>
        /// Gets the os build version.
        /// </summary>
        /// <returns>The os build version.</returns>
        public string GetWindowsBuild()
        {
            // When the registry key opens, the build is "{CurrentVersion}.{CurrentBuild}" from the
            // registry. Otherwise it is the full Environment.OSVersion.Version text.
            if (this.GetWindows10Version(out string product, out string ver))
            {
                return ver;
            }
            else
            {
                return string.Format(CultureInfo.InvariantCulture, "{0}", Environment.OSVersion.Version);
            }
        }

        /// <summary>
        /// Gets the version of the Windows. Discussed here: https://stackoverflow.com/questions/199761/how-can-i-detect-operating-system-version-using-c-sharp-on-vista/200132#200132.
        /// </summary>
        /// <param name="type">Out the <see cref="WindowsType"/> enum value.</param>
        /// <returns>The windows version string.</returns>
        public string GetWindowsVersion(out WindowsType type)
        {
            // On .NET Framework, an application without a compatibility manifest is told 6.2 on
            // Windows 8.1 and later. The 6.2 branch therefore reads the product name from the
            // registry.
            OperatingSystem osInfo = Environment.OSVersion;
            var os = Environment.OSVersion.Version;

            string operatingSystem = string.Empty;
            type = WindowsType.UNKNOWN;
            switch (osInfo.Platform)
            {
                case PlatformID.Win32Windows:
                    switch (os.Minor)
                    {
                        case 0:
                            type = WindowsType.WIN95;
                            operatingSystem = "95";
                            break;
                        case 10:
                            if (os.Revision.ToString() == "2222A")
                            {
                                type = WindowsType.WIN98SE;
                                operatingSystem = "98SE";
                            }
                            else
                            {
                                type = WindowsType.WIN98;
                                operatingSystem = "98";
                            }

                            break;
                        case 90:
                            type = WindowsType.WINME;
                            operatingSystem = "Me";
                            break;
                        default:
                            break;
                    }

                    break;
                case PlatformID.Win32NT:
                    switch (os.Major)
                    {
                        case 3:
                            type = WindowsType.WINNT351;
                            operatingSystem = "NT 3.51";
                            break;
                        case 4:
                            type = WindowsType.WINNT40;
                            operatingSystem = "NT 4.0";
                            break;
                        case 5:
                            if (os.Minor == 0)
                            {
                                type = WindowsType.WIN2000;
                                operatingSystem = "2000";
                            }
                            else
                            {
                                type = WindowsType.WINXP;
                                operatingSystem = "XP";
                            }

                            break;
                        case 6:
                            if (os.Minor == 0)
                            {
                                type = WindowsType.WINVISTA;
                                operatingSystem = "Vista";
                            }
                            else if (os.Minor == 1)
                            {
                                type = WindowsType.WIN7;
                                operatingSystem = "7";
                            }
                            else if (os.Minor == 2)
                            {
                                type = WindowsType.WIN8;
                                operatingSystem = "8";
                                // This returns the registry ProductName as is, without the
                                // "Windows " prefix or service pack added below. type stays WIN8.
                                if (this.GetWindows10Version(out string prod, out string ver))
                                {
                                    return prod;
                                }
                            }
                            else
                            {
                                type = WindowsType.WIN81;
                                operatingSystem = "8.1";
                            }

                            break;
                        case 10:
                            type = WindowsType.WIN10;
                            operatingSystem = "10";
                            break;
                        default:
                            break;
                    }

                    break;
                default:
                    break;
            }

            // Unrecognised platforms and versions return an empty string, with no "Windows "
            // prefix.
            if (operatingSystem != string.Empty)
            {
                operatingSystem = "Windows " + operatingSystem;
                // ServicePack is empty when none is installed, so nothing is appended.
                if (osInfo.ServicePack != string.Empty)
                {
                    operatingSystem = operatingSystem + " " + osInfo.ServicePack;
                }
            }

            return operatingSystem;
        }

        /// <summary>
        /// Prevents a default instance of the <see cref="Utils"/> class from being created.
        /// </summary>
        private Utils()
        {
        }

        /// <summary>
        /// Gets the COM ports in the system.
        /// </summary>
        /// <returns>A collection of ComPort.</returns>
        private List<ComPort> GetComPortsWithoutDesc()
        {
            List<ComPort> result = new List<ComPort>();

            string[] portList = System.IO.Ports.SerialPort.GetPortNames();
            foreach (var item in portList)
            {
                ComPort com = new ComPort();
                com.PortName = item;
                result.Add(com);
            }

            return result;
        }

        /// <summary>
        /// Gets the COM ports in the system.
        /// </summary>
        /// <returns>A collection of ComPort.</returns>
        private List<ComPort> GetComPortsWithDesc()
        {
            var result = new List<ComPort>();

            using (ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT * FROM WIN32_SerialPort"))
            {
                // Ports come from GetPortNames. WMI only supplies descriptions, so ports unknown
                // to WMI are still listed.
                string[] portList = System.IO.Ports.SerialPort.GetPortNames();
                foreach (var item in portList)
                {
                    ComPort com = new ComPort();
                    com.PortName = item;

                    // Get() runs the WMI query again for every port. The first instance whose
                    // DeviceID matches wins.
                    foreach (ManagementBaseObject obj in searcher.Get())
                    {
                        // Formatting turns a null property into "", so a missing DeviceID never
                        // matches and doesn't throw. Unmatched ports keep a null Description.
                        if (string.Format("{0}", obj["DeviceID"]) == item)
                        {
                            com.Description = string.Format("{0}", obj["Description"]);
                            break;
                        }
                    }

                    result.Add(com);
                }
            }

            return result;
        }

        /// <summary>
        /// Gets the windows 10 version.
        /// </summary>
        /// <param name="product">Out the product name.</param>
        /// <param name="version">Out the version number.</param>
        /// <returns>Success.</returns>
        private bool GetWindows10Version(out string product, out string version)
        {
            // Out parameters are assigned first so they hold empty strings on every return path.
            product = string.Empty;
            version = string.Empty;
            try
            {
                using (var key = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Microsoft\Windows NT\CurrentVersion"))
                {
                    if (key != null)
                    {
                        product = string.Format("{0}", key.GetValue("ProductName"));
                        // Missing registry values format as empty text. The method still returns
                        // true whenever the key itself opens.
                        version = string.Format(CultureInfo.InvariantCulture, "{0}.{1}", key.GetValue("CurrentVersion"), key.GetValue("CurrentBuild"));
                        return true;
                    }
                }
            }
            catch
            {
            }

            return false;
        }

        /// <summary>
        /// A random number source backed by a cryptographic generator.
        /// </summary>
        private sealed class CryptoRandom : Random
        {
            private readonly System.Security.Cryptography.RandomNumberGenerator generator = System.Security.Cryptography.RandomNumberGenerator.Create();

            protected override double Sample()
            {
                byte[] bytes = new byte[4];
                this.generator.GetBytes(bytes);
                // Dividing by 2^32 keeps the sample in [0, 1). The largest value, 4294967295 /
                // 4294967296, stays just below 1, as Random.Sample requires.
                return BitConverter.ToUInt32(bytes, 0) / (uint.MaxValue + 1.0);
            }
        }
    }
}
