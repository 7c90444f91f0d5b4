using System;
using System.Net;
using System.Windows.Forms;



namespace JalneRoControlLibrary 
{
	public class clsJalneRoCommon
	{
        public clsJalneRoCommon()
        {

        }
        public static class IPAddressExtensions
		{
			public static bool ValidIPAddress (string theaddress)
			{

				try
				{
					// Convert String to IPAddress Object
					IPAddress NETIPAddress = IPAddress.Parse(theaddress);

					// Internally convert to bytes 
					Byte[] IPBytes = NETIPAddress.GetAddressBytes();

					if (IPBytes.Length != 4)
					{
						return false;
					}

					return true;
				}
				catch (Exception ex)
				{
					return false;
				}
			}

			// Confirm Subnet Mask is valid 0 + 1 entries must be contiguous.
			static public bool ValidSubnetMask (string theaddress)
			{
				// Need to confirm Subnet Mask consists of contiguous 1 and then 0
				// Best approach is to convert to a string of binary digits.

				try
				{

					// Convert String to IPAddress Object
					IPAddress NETIPAddress = IPAddress.Parse(theaddress);

					// Internally convert to bytes 
					Byte[] IPBytes = NETIPAddress.GetAddressBytes();

					if (IPBytes.Length != 4)
					{
						return false;
					}

					string SubnetMaskBits = "";

					// Convert to string of bits. 
					for (int i = 0; i < 4; i++)
					{
						SubnetMaskBits = SubnetMaskBits + Convert.ToString(IPBytes[i], 2).PadLeft(8, '0');
					}

					// Must have 1 at the start
					if (SubnetMaskBits.Substring(0, 1) == "0")
					{
						return false;
					}

					// Must have 0 at the end
					if (SubnetMaskBits.Substring(31, 1) == "1")
					{
						return false;
					}

					bool MustBeAllZerosNow = false;

					for (int i = 0; i < 32; i++)
					{

						// Once a 0 has been found, no further 1 is allowed
						if (SubnetMaskBits.Substring(i, 1) == "0")
						{
							MustBeAllZerosNow = true;
						}

						if (SubnetMaskBits.Substring(i, 1) == "1")
						{
							if (MustBeAllZerosNow == true)
							{
								// This is invalid. It means we have had a zero earlier but found a one later in the sequence.
								return false;
							}
						}


					}
				}
				catch (Exception ex)
				{
					return false;
				}

				return true;
			}

			static public string GetBroadcastAddress (string theaddress, string thesubnetMask)
			{
				// Convert Address and subnet to Byte array.
				IPAddress myip = IPAddress.Parse(theaddress);
				IPAddress submask = IPAddress.Parse(thesubnetMask);

				Byte[] ipAdressBytes = myip.GetAddressBytes();
				Byte[] subnetMaskBytes = submask.GetAddressBytes();

				int total_ip_address_bytes = ipAdressBytes.Length;
				int total_subnet_mask_bytes = subnetMaskBytes.Length;

				if (total_ip_address_bytes != total_subnet_mask_bytes)
					throw new ArgumentException("Lengths of IP address and subnet mask do not match.");

				// Need an array for the broadcast address.
				Byte[] broadcastAddress = new byte[total_ip_address_bytes];

				for (int i = 0; i < broadcastAddress.Length; i++)
				{
					broadcastAddress[i] = (byte)(ipAdressBytes[i] | (subnetMaskBytes[i] ^ 255));
				}
				// Return as a string
				return new IPAddress(broadcastAddress).ToString();
			}

			static public string GetNetworkAddress (string theaddress, string thesubnetMask)
			{
				// Convert Address and subnet to Byte array.
				IPAddress myip = IPAddress.Parse(theaddress);
				IPAddress submask = IPAddress.Parse(thesubnetMask);

				Byte[] ipAdressBytes = myip.GetAddressBytes();
				Byte[] subnetMaskBytes = submask.GetAddressBytes();

				int total_ip_address_bytes = ipAdressBytes.Length;
				int total_subnet_mask_bytes = subnetMaskBytes.Length;

				if (total_ip_address_bytes != total_subnet_mask_bytes)
					throw new ArgumentException("Lengths of IP address and subnet mask do not match.");

				// Need an array for the network address.
				Byte[] networkAddress = new byte[total_ip_address_bytes];

				for (int i = 0; i < networkAddress.Length; i++)
				{
					networkAddress[i] = (byte)(ipAdressBytes[i] & (subnetMaskBytes[i]));
				}
				// Return as a string
				return new IPAddress(networkAddress).ToString();
			}
		} // End of IPAddress extention
	}
}
