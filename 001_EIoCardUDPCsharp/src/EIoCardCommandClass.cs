/*
 * Fills one reused 12-byte buffer with a command packet for the I/O board. Byte 0 holds the 0x5a
 * header, byte 2 the command code, bytes 3 to 6 up to four data bytes and byte 11 the value from
 * GlobalFun.GetCheckSum. Each Command_ method writes only these bytes and its own fields, so other
 * bytes keep their earlier values.
 */
using System;


namespace EIoCardUDP_Csharp
{
    public class EIoCardCommandClass
    {
        /// <summary>
        /// The constructors and every Command_ method write into this same array.
        /// </summary>
        public byte[] SendByte = new byte[12];

        public EIoCardCommandClass()//建構Class副程式
        {
            Array.Clear(SendByte, 0, SendByte.Length);
            SendByte[0] = 0x5a;
            
        }
        /// <summary>
        /// Presets the command code in byte 2 but computes no checksum.
        /// </summary>
        public EIoCardCommandClass(byte commandType)//建構Class副程式
        {
            Array.Clear(SendByte, 0, SendByte.Length);
            SendByte[0] = 0x5a;
            SendByte[2] = commandType;
        }
        public void Command_SetBitOn(byte[] arr)
        {
             // More than four bytes leaves the packet untouched; fewer fills bytes 3 upward and
             // leaves the rest as they were.
             if (arr.Length > 4) return;//長度錯誤
            SendByte[0] = 0x5a;
            SendByte[2] = 0x01;
            for (byte i = 0; i != arr.Length; ++i)
            {
                SendByte[3 + i] = arr[i];  
            }
             // Runs last because it reads the finished buffer.
             SendByte[11] =GlobalFun.GetCheckSum(SendByte,10);

        }

        public void Command_SetBitOff(byte[] arr)
        {
            if (arr.Length > 4) return;//長度錯誤
            SendByte[0] = 0x5a;
            SendByte[2] = 0x02;
            for (byte i = 0; i != arr.Length; ++i)
            {
                SendByte[3 + i] = arr[i];
            }
            SendByte[11] = GlobalFun.GetCheckSum(SendByte, 10);
        }


        public void Command_SetBitXor(byte[] arr)
        {
            if (arr.Length > 4) return;//長度錯誤
            SendByte[0] = 0x5a;
            SendByte[2] = 0x03;
            for (byte i = 0; i != arr.Length; ++i)
            {
                SendByte[3 + i] = arr[i];
            }
            SendByte[11] = GlobalFun.GetCheckSum(SendByte, 10);
        }
        public void Command_SetBitOutput(byte[] arr)
        {
            if (arr.Length > 4) return;//長度錯誤
            SendByte[0] = 0x5a;
            SendByte[2] = 0x04;
            for (byte i = 0; i != arr.Length; ++i)
            {
                SendByte[3 + i] = arr[i];
            }
            SendByte[11] = GlobalFun.GetCheckSum(SendByte, 10);
        }
        public void Command_SetDelayOff(byte[] arr,UInt16 ticks)
        {
            if (arr.Length > 4) return;//長度錯誤
            SendByte[0] = 0x5a;
            SendByte[2] = 0x05;
            for (byte i = 0; i != arr.Length; ++i)
            {
                SendByte[3 + i] = arr[i];
            }
            // High byte first: ticks 300 (0x012C) gives byte 7 = 0x01 and byte 8 = 0x2C.
            SendByte[7] = (byte)(ticks>>8);
            SendByte[8] = (byte)(ticks & 0xff);
            SendByte[11] = GlobalFun.GetCheckSum(SendByte, 10);
        }
        /// <summary>
        /// Writes no data bytes, so bytes 3 to 10 keep what earlier commands left.
        /// </summary>
        public void Command_ReadStatus()
        {
            SendByte[0] = 0x5a;
            SendByte[2] = 0x06;
             SendByte[11] =GlobalFun.GetCheckSum(SendByte,10);
        }
        public void Command_GetMACAddress()
        {
            SendByte[0] = 0x5a;
            SendByte[2] = 0xf0;
             SendByte[11] =GlobalFun.GetCheckSum(SendByte,10);
        }



    }
}
