using System.Net;

namespace LcdPicture
{
	/// <summary>
	/// Pairs a network endpoint with a byte array of packet data.
	/// </summary>
	public class IpData
	{
		public IPEndPoint nIpEndPoint;
		public byte[] nData;

		public IpData(IPEndPoint ipendpoint, byte[] nbyte)
		{
			nIpEndPoint = ipendpoint;
			nData = nbyte;
		}
	}
}
