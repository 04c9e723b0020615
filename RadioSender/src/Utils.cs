/*
 * Helpers for finding machines and addresses. ipThisPC lists this machine's addresses.
 * listaPcRete2 builds "ip (name)" choices for computers found on the network and keeps a saved
 * choice first. GetNetworkComputerNames gets those names through the Netapi32 NetServerEnum call,
 * reads the returned array of _SERVER_INFO_100 entries and frees it with NetApiBufferFree.
 * listaPcRete walks the WinNT directory provider and only prints names. StringExtender adds
 * NthIndexOf to strings, built on a regular expression.
 */
using System;
using System.Collections.Generic;
using System.DirectoryServices;
using System.Net;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Security;
using System.Text.RegularExpressions;

namespace RadioSender
{
    static class Utils
    {
        /// <summary>
        /// Sequential layout with a Unicode string pointer matches one entry of the level-100
        /// server info array, so Marshal.SizeOf gives the stride between entries.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
        public struct _SERVER_INFO_100
        {
            internal int sv100_platform_id;
            [MarshalAs(UnmanagedType.LPWStr)]
            internal string sv100_name;
        }

        [DllImport("Netapi32", CharSet = CharSet.Auto, SetLastError = true)]
        [SuppressUnmanagedCodeSecurity]
        public static extern int NetServerEnum(
            string ServerName, // must be null(?)
            int dwLevel,
            ref IntPtr pBuf,
            int dwPrefMaxLen,
            out int dwEntriesRead,
            out int dwTotalEntries,
            int dwServerType,
            string domain, // null for login domain
            out int dwResumeHandle
            );

        [DllImport("Netapi32", CharSet = CharSet.Unicode, SetLastError = true)]
        public static extern int NetApiBufferFree(IntPtr pBuf);


        /// <summary>
        /// Host addresses are added first and "localhost" last, then the list is reversed: [a, b]
        /// becomes [localhost, b, a].
        /// </summary>
        public static List<string> ipThisPC()
        {
            var host = Dns.GetHostEntry(Dns.GetHostName());
            List<string> ret = new List<string>();
            foreach (var ip in host.AddressList)
            {
                ret.Add(ip.ToString());
            }
            ret.Add("localhost");

            ret.Reverse();
            return ret;
        }

        

        /// <summary>
        /// Walks two levels of the WinNT provider, then its children's children, writes each name
        /// to the console and always returns an empty list.
        /// </summary>
        public static List<string> listaPcRete(string ip_from_settings = "")
        {
            DirectoryEntry en = new DirectoryEntry("WinNT:");
            foreach (DirectoryEntry d in en.Children)
            {
                foreach (DirectoryEntry d1 in d.Children)
                {
                    Console.WriteLine(d1.Name);
                }
            }
            return new List<string>();
        }

        public static List<string> listaPcRete2(string ip_from_settings)
        {
            List<string> ret = new List<string>();

            List<string> retL = new List<string>();
            Boolean addip = false;
            Console.WriteLine("start");
            var names = GetNetworkComputerNames();
            Console.WriteLine("end1");
            names.ForEach(Console.WriteLine);
            foreach (string name in names)
            {
                try
                {
                    // A computer whose name fails to resolve raises SocketException, which skips
                    // only that name.
                    foreach (var ip in Dns.GetHostAddresses(name))
                    {
                        if (ip.AddressFamily == AddressFamily.InterNetwork) //only IPv4
                        {
                            var value = ip.ToString() + " (" + name + ")";
                            retL.Add(value);
                            // addip becomes true if any built entry equals the saved setting
                            // exactly.
                            addip |= ip_from_settings == value;
                        }
                    }
                }
                catch (SocketException) { }
            }


            // A saved value with no '(' is kept even if it was not found: "host-a" gives
            // ["host-a", found entries...]. A saved "x (pc)" that was not found is dropped, and
            // only the found entries are returned.
            if (addip || ip_from_settings.IndexOf('(') < 0)//backward compatibility
            {
                ret.Add(ip_from_settings);
                foreach (var line in retL)
                {
                    if (line != ip_from_settings)
                        ret.Add(line);
                }

                return ret;
            }
            else
                return retL;
        }

        private static List<string> GetNetworkComputerNames()
        {
            List<string> tmpList = new List<string>();

            int retvalue;
            int SV_TYPE_WORKSTATION = 1;
            int SV_TYPE_SERVER = 2;
            // A preferred length of -1 lets the API allocate a buffer big enough for every entry,
            // so a single call reads the whole list.
            int MAX_PREFERRED_LENGTH = -1;
            IntPtr SERVER_INFO_100_STRUCTURE = IntPtr.Zero;
            IntPtr PTRREAD = IntPtr.Zero;
            int EntriesRead = 0;
            int TotalEntries = 0;
            int ResumeHandle = 0;
            long offset;
            int SERVER_INFO_100_STRUCTURE_SIZE;

            SERVER_INFO_100_STRUCTURE_SIZE = Marshal.SizeOf(typeof(_SERVER_INFO_100));
            try
            {
                // Level 100 asks for platform id and name, and the type mask 1 | 2 asks for both
                // workstations and servers.
                retvalue = NetServerEnum(null, 100, ref SERVER_INFO_100_STRUCTURE, MAX_PREFERRED_LENGTH, out EntriesRead, out TotalEntries, SV_TYPE_WORKSTATION | SV_TYPE_SERVER, null, out ResumeHandle);

                // On a nonzero return the list stays empty. An exception is printed, and the names
                // read before it are still returned.
                if (retvalue == 0)
                {
                    for (int i = 0; i < TotalEntries; i++)
                    {
                        Console.WriteLine(i + "/" + TotalEntries);
                        // Entry i sits at the buffer start plus i times the struct size, with the
                        // sum done in long arithmetic. With a 16-byte entry size, entry 3 is 48
                        // bytes in.
                        offset = SERVER_INFO_100_STRUCTURE.ToInt64() + ((long)i * SERVER_INFO_100_STRUCTURE_SIZE);
                        _SERVER_INFO_100 svrInfo100 = (_SERVER_INFO_100)Marshal.PtrToStructure(new IntPtr(offset), typeof(_SERVER_INFO_100));
                        tmpList.Add(svrInfo100.sv100_name);
                    }
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message);
            }
            finally
            {
                // The buffer is allocated by the API and has to be freed by it; a call that failed,
                // or found no Netapi32 at all, left none.
                if (SERVER_INFO_100_STRUCTURE != IntPtr.Zero)
                    NetApiBufferFree(SERVER_INFO_100_STRUCTURE);
            }
            return tmpList;
        }
    }



    public static class StringExtender
    {
        /// <summary>
        /// Returns the index of the nth occurance of the <paramref name="value"/> in the <paramref name="target"/> string.
        /// </summary>
        public static int NthIndexOf(this string target, string value, int n)
        {
            // Group 2 captures each occurrence of the escaped value, with .*? lazily skipping the
            // text between, and {n} requires n occurrences in a row, so Captures[n-1] is the nth.
            // For "a;b;c", ";" and 2, the captures are at 1 and 3, giving 3. Fewer than n
            // occurrences gives -1, and n must be at least 1. Since . does not match a newline,
            // the counted occurrences cannot span lines.
            Match m = Regex.Match(target, "((" + Regex.Escape(value) + ").*?){" + n + "}");

            if (m.Success)
                return m.Groups[2].Captures[n - 1].Index;
            else
                return -1;
        }
    }
}
