/*
 * Pairs a received payload with the endpoint that sent it, so both travel together as one object.
 */
using System;
using System.Net;
namespace EIoCardUDP_Csharp
{
    // 使用類別來封裝由網路傳來的IP Event 使能被丟到執行緒去
    public class IpData
    {
        public IPEndPoint nIpEndPoint;
        public byte[] nData;

        public IpData(IPEndPoint ipendpoint, Byte[] nbyte)
        {
            this.nIpEndPoint = ipendpoint;
            this.nData = nbyte;
        }

    }
}
