using System;
using System.Collections.Generic;
using System.Net;
using System.Net.NetworkInformation;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Threading;

namespace Evnovo.Net
{
    public class IPUtils
    {
        private const int NO_ERROR = 0;
        private const int ERROR_GEN_FAILURE = 31;
        private const int ERROR_NOT_SUPPORTED = 50;
        private const int ERROR_BAD_NET_NAME = 67;
        private const int ERROR_INVALID_PARAMETER = 87;
        private const int ERROR_BUFFER_OVERFLOW = 111;
        private const int ERROR_INVALID_USER_BUFFER = 1784;
        private const int ERROR_NOT_FOUND = 1168;

        /// <summary>
        /// The SendARP function sends an Address Resolution Protocol (ARP) request to obtain the physical address that corresponds to the specified destination IPv4 address.
        /// </summary>
        /// <param name="DestIP">The IPv4 address of the destination. The request message is sent to this host.</param>
        /// <param name="SrcIP">The IPv4 address of the sender. This parameter is optional and it is used to select the interface to send the request from.</param>
        /// <param name="pMacAddr">A pointer to a buffer that receives the physical address of the destination host.</param>
        /// <param name="PhyAddrLen">On input, specifies the length, in bytes, of the buffer specified by the pMacAddr parameter. On output, indicates the length, in bytes, of the hardware address.</param>
        /// <returns></returns>
        [DllImport("iphlpapi.dll", ExactSpelling = true)]
        private static extern int SendARP(UInt32 DestIP, UInt32 SrcIP, Byte[] pMacAddr, ref Int32 PhyAddrLen);

        /// <summary>
        /// Search for a free IP address using ARP.
        /// </summary>
        /// <param name="refAddress">An address(string) used as reference for the search. This address is ignored during the search</param>
        /// <param name="subMask">The sub mask(string) used to restrict the length of the search</param>
        /// <returns>Empty string("") if a free address is not found otherwise return the first free address</returns>
        /// <example>GetFreeAddress("192.168.1.90", "255.255.255.0") return "192.168.1.1"</example>
        public static string GetFreeAddress(string refAddress, string subMask)
        {
            return GetFreeAddress(refAddress, subMask, 1);
        }

        /// <summary>
        /// Search for a free IP address using ARP.
        /// </summary>
        /// <param name="refAddress">An address(string) used as reference for the search. This address is ignored during the search</param>
        /// <param name="subMask">The sub mask(string) used to restrict the length of the search</param>
        /// <param name="startLowNumber">The number(byte) that must be used as last byte when the search goes back to domain address. Example if startLowNumber is equal to 50 and the refAddress is equal to 192.168.1.100 the return can be 192.168.1.50 (not equals to 1)</param>
        /// <returns>Empty string("") if a free address is not found otherwise return the first free address</returns>
        /// <example>GetFreeAddress("192.168.1.90", "255.255.255.0", 50) return "192.168.1.50"</example>
        public static string GetFreeAddress(string refAddress, string subMask, byte startLowNumber)
        {
            return GetFreeAddress(IPAddress.Parse(refAddress), subMask, startLowNumber);
        }

        /// <summary>
        /// Search for a free IP address using ARP.
        /// </summary>
        /// <param name="refAddress">An address(IpAddress) used as reference for the search. This address is ignored during the search</param>
        /// <param name="subMask">The sub mask(string) used to restrict the length of the search</param>
        /// <returns>Empty string("") if a free address is not found otherwise return the first free address</returns>
        /// <example>GetFreeAddress(new IpAddress("192.168.1.90"), "255.255.255.0") return "192.168.1.1"</example>
        public static string GetFreeAddress(IPAddress refAddress, string subMask)
        {
            return GetFreeAddress(refAddress, subMask, 1);
        }

        /// <summary>
        /// Search for a free IP address using ARP.
        /// </summary>
        /// <param name="refAddress">An address(IpAddress) used as reference for the search. This address is ignored during the search</param>
        /// <param name="subMask">The sub mask(string) used to restrict the length of the search</param>
        /// <param name="startLowNumber">The number(byte) that must be used as last byte when the search goes back to domain address. Example if startLowNumber is equal to 50 and the refAddress is equal to 192.168.1.100 the return can be 192.168.1.50 (not equals to 1)</param>
        /// <returns>Empty string("") if a free address is not found otherwise return the first free address</returns>
        /// <example>GetFreeAddress(new IpAddress("192.168.1.90"), "255.255.255.0", 50) return "192.168.1.50"</example>
        public static string GetFreeAddress(IPAddress refAddress, string subMask, byte startLowNumber)
        {
            try
            {
                // get range of addresses determined by the subMask
                uint first, last;
                GetIpRange(refAddress.ToString(), subMask, out first, out last);

                // always uses the diference from 0 and 1 in last byte as minimun return
                if (startLowNumber <= 0) { startLowNumber = 1; }

                // search free addresses in the range
                for (var ip = first; ip <= last; ip++)
                {
                    if ((byte)ip >= startLowNumber && IsFree(ip))
                    {
                        // ignore addresses equals to refAddress
                        IPAddress address = GetIpFromInt(ip);
                        if (!address.Equals(refAddress)) { return address.ToString(); }
                    }
                }
            }
            catch
            {
            }

            // not found addres
            return "";
        }

        /// <summary>
        ///  Get all address used in the subnet range using ARP.
        /// </summary>
        /// <param name="startAddress">A valid address to be used as reference for the search</param>
        /// <param name="subMask">The mask used netween the startAddress and ending address</param>
        /// <returns>List<string> with addresses.</string></returns>
        public static List<string> SearchUsedAddresses(string startAddress, string subMask)
        {
            return SearchUsedAddresses(startAddress, subMask, 1000);
        }

        /// <summary>
        /// Get all address used in the subnet range using ARP.
        /// </summary>
        /// <param name="startAddress">A valid address to be used as reference for the search</param>
        /// <param name="subMask">The mask used netween the startAddress and ending address</param>
        /// <param name="waitTime">The time that the function waits to return the addresses.</param>
        /// <returns>List<string> with addresses.</string></returns>
        public static List<string> SearchUsedAddresses(string startAddress, string subMask, int waitTime)
        {
            List<string> list = new List<string>();

            IPAddress refAddress = IPAddress.Parse(startAddress);
            var refBytes = refAddress.GetAddressBytes();

            IPAddress mask = IPAddress.Parse(subMask);
            var maskBytes = mask.GetAddressBytes();

            // get range of addresses determined by the subMask
            uint first, last;
            GetIpRange(startAddress, subMask, out first, out last);

            // search used addresses in the range
            for (var ip = first; ip <= last; ip++)
            {
                StartIsUsed(ip, list);
            }

            System.Threading.Thread.Sleep(waitTime);

            lock (list)
            {
                return new List<string>(list);
            }
        }

        /// <summary>
        /// Checks if the given IP-address is free(Not used in the network).
        /// </summary>
        /// <param name="buffer">The byte array(containg the address) to check if is free</param>
        /// <returns>Returns true if the address is free</returns>
        public static bool IsFree(byte[] buffer)
        {
            return IsFree(buffer, 0);
        }

        /// <summary>
        /// Checks if the given IP-address is free(Not used in the network).
        /// </summary>
        /// <param name="buffer">The byte array(containg the address) to check if is free</param>
        /// <param name="start">The position in the buffer where the address start.</param>
        /// <returns>Returns true if the address is free</returns>
        public static bool IsFree(byte[] buffer, int start)
        {
            // avoid create a reverse or invalid address
            if (buffer.Length < start + 4)
            {
                return false;
            }

            return IsFree((uint)(buffer[start] << 24 | (uint)buffer[start + 1] << 16 | (uint)buffer[start + 2] << 8 | buffer[start + 3]));
        }

        /// <summary>
        /// Checks if the given IP-address is free(Not used in the network).
        /// </summary>
        /// <param name="address">An uint cotaining the address to check (if is not form use IPUtils.GetIntFromIp and before use this function)</param>
        /// <returns>Retorna verdadeiro(True) se o IP pode ser usado</returns>
        public static bool IsFree(uint address)
        {
            byte[] addressBytes = BitConverter.GetBytes(address);

            // reverse the address(big indian)
            address = (uint)(addressBytes[0] << 24 | (uint)addressBytes[1] << 16 | (uint)addressBytes[2] << 8 | addressBytes[3]);

            // create a buffer with 6 bytes
            Byte[] macAddr = new Byte[6];
            // initialize the lenght
            int macAddrLen = macAddr.Length;

            // use ARP to find addresses in the network
            int error = SendARP(address, 0, macAddr, ref macAddrLen);

            // It's result is equal to error free
            if (error == NO_ERROR)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        ///  Get all local IPv4 addresses.
        /// </summary>
        /// <returns>List<string> with addresses.</string></returns>
        public static List<string> GetLocalIps()
        {
            List<string> ret = new List<string>();

            try
            {
                string hostName = Dns.GetHostName();

                IPAddress[] address = Dns.GetHostEntry(hostName).AddressList;

                foreach (IPAddress address2 in address)
                {
                    if (address2.AddressFamily == AddressFamily.InterNetwork)
                    {
                        ret.Add(address2.ToString());
                    }
                }
            }
            catch
            {
            }

            return ret;
        }

        /// <summary>
        /// Return the subnet mask based on the network adapter.
        /// </summary>
        /// <returns>A sub mask if it is found otherise 255.255.255.0</returns>
        public static string GetSubnetMask(string address)
        {
            try
            {
                foreach (NetworkInterface adapter in NetworkInterface.GetAllNetworkInterfaces())
                {
                    foreach (UnicastIPAddressInformation unicastIPAddressInformation in adapter.GetIPProperties().UnicastAddresses)
                    {
                        if (unicastIPAddressInformation.Address.AddressFamily == AddressFamily.InterNetwork && address == unicastIPAddressInformation.Address.ToString())
                        {
                            return unicastIPAddressInformation.IPv4Mask.ToString();
                        }
                    }
                }
            }
            catch
            {
            }

            return "255.255.255.0";
        }

        /// <summary>
        ///  Get the first local ip address (The internal ip).
        /// </summary>
        /// <returns>A ip address.</returns>
        public static string GetIpAddress()
        {
            IPAddress[] myIPs = Dns.GetHostEntry(Dns.GetHostName()).AddressList;

            if (myIPs.Length > 0)
            {
                return myIPs[0].ToString();
            }

            return null;
        }

        /// <summary>
        /// Return a valid address based on the address many digits.
        /// </summary>
        /// <param name="address">A address to check the length</param>
        /// <returns>A compatible ip address.</returns>
        public static string GetCompatibleAddress(string address)
        {
            // Get the first three ip address digits (the C). Example: 192.168.1.X e 200.123.100.X
            int dotIndex = address.LastIndexOf(".");

            // ignore the last digit and avoid crash in short values like 127.0.0.1
            if (dotIndex > 0)
            {
                address = address.Substring(0, dotIndex);
            }

            // get all local ips
            List<string> list = GetLocalIps();

            // try visit all addresses
            foreach (string a in list)
            {
                if (a.StartsWith(address))
                {
                    return a;
                }
            }

            // if it fail return the first address
            if (list.Count > 0)
            {
                return list[0].ToString();
            }

            // Return null
            return null;
        }

        /// <summary>
        /// Get the first and last address of the network subset.
        /// </summary>
        /// <param name="startAddress">A valid address to be used as reference for the search</param>
        /// <param name="subMask">The mask used netween the startAddress and ending address</param>
        /// <param name="first">The first network subset address (The reference network address)</param>
        /// <param name="last">The last broadcast address</param>        
        public static void GetIpRange(string startAddress, string subMask, out uint first, out uint last)
        {
            uint refNumber = IPUtils.GetIntFromIp(startAddress);
            uint maskNumber = IPUtils.GetIntFromIp(subMask);

            // first performs and and to obtain the first address
            first = refNumber & maskNumber;

            // the last is the first with the mask reversed (umask)
            last = first | (uint.MaxValue) & (~maskNumber);
        }

        /// <summary>
        ///  Converts a ip address level(string) to integer.
        /// </summary>
        /// <param name="ip">A valid ip address</param>
        /// <returns>Return an interger eqivalent a ip address</returns>
        public static uint GetIntFromIp(string ip)
        {
            // verify if the address is valid
            IPAddress address;

            if (!IPAddress.TryParse(ip, out address))
            {
                return 0;
            }

            // get the bytes from the address
            var addressBytes = IPAddress.Parse(ip).GetAddressBytes();

            // example 192.168.1.0
            return (uint)(addressBytes[0] << 24 | addressBytes[1] << 16 | addressBytes[2] << 8 | addressBytes[3]);
        }

        /// <summary>
        /// Converts a unsigned integer to a ip address.
        /// </summary>
        /// <param name="ip">A unsigned integer representing an ip address</param>
        /// <returns>Returns an valid ip address</returns>
        public static IPAddress GetIpFromInt(uint ip)
        {
            return new IPAddress(new byte[] { (byte)(ip >> 24), (byte)(ip >> 16), (byte)(ip >> 8), (byte)ip });
        }

        /// <summary>
        ///  Converts a byte array to valid mac address
        /// </summary>
        /// <param name="buffer">A byte array to convert</param>
        /// <returns>Return a valid mac address</returns>
        public static string GetMacFromArray(byte[] buffer)
        {
            // prevents crash becase invalid data are beeing sent
            if (buffer == null) { return ""; }

            // converts the array to a mac address
            return BitConverter.ToString(buffer);
        }

        /// <summary>
        /// Verifica se o IP esta sendo usado.
        /// </summary>
        /// <param name="ip">O IP a ser verificado</param>
        private static void StartIsUsed(uint ip, List<string> list)
        {
            Thread thread = new Thread(() => IsUsedAsync(ip, list));
            thread.Start();
        }

        /// <summary>
        /// Verifica se o IP esta sendo usado.
        /// </summary>
        /// <param name="ip">O IP a ser verificado</param>
        private static void IsUsedAsync(uint ip, List<string> list)
        {
            if (!IsFree(ip))
            {
                lock (list)
                {
                    list.Add(GetIpFromInt(ip).ToString());
                }
            }
        }
    }
}
