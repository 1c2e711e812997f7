/*
 * Builds fixed 12-byte command packets in the shared SendByte buffer. Byte 0 is 0x5A, byte 2 the
 * command code, bytes 3 to 6 up to four mask bytes, and byte 11 a checksum over bytes 0 to 10.
 * Each method overwrites only the bytes it sets, so earlier values persist when an instance is
 * reused.
 */
using System;

namespace LcdPicture
{
	public class EIoCardCommandClass
	{
		public byte[] SendByte = new byte[12];

		public EIoCardCommandClass()
		{ 
			Array.Clear(SendByte, 0, SendByte.Length);
			SendByte[0] = 0x5A;
		}

		public EIoCardCommandClass(byte commandType)
		{
			Array.Clear(SendByte, 0, SendByte.Length);
			SendByte[0] = 0x5A;
			SendByte[2] = commandType;
		}

		public void Command_SetBitOn(byte[] arr)
		{
			// Arrays longer than four bytes are ignored and leave the buffer unchanged; shorter
			// arrays fill only from byte 3 upward.
			if (arr.Length <= 4)
			{
				SendByte[0] = 0x5A;
				SendByte[2] = 0x01;
				for (byte i = 0; i != arr.Length; i++) SendByte[3 + i] = arr[i];
				SendByte[11] = GlobalFun.GetCheckSum(SendByte, 11);
			}
		}

		public void Command_SetBitOff(byte[] arr)
		{
			if (arr.Length <= 4)
			{
				SendByte[0] = 0x5A;
				SendByte[2] = 0x02;
				for (byte i = 0; i != arr.Length; i++) SendByte[3 + i] = arr[i];
				SendByte[11] = GlobalFun.GetCheckSum(SendByte, 11);
			}
		}

		public void Command_SetBitXor(byte[] arr)
		{
			if (arr.Length <= 4)
			{
				SendByte[0] = 0x5A;
				SendByte[2] = 0x03;
				for (byte i = 0; i != arr.Length; i++) SendByte[3 + i] = arr[i];
				SendByte[11] = GlobalFun.GetCheckSum(SendByte, 11);
			}
		}

		public void Command_SetBitOutput(byte[] arr)
		{
			if (arr.Length <= 4)
			{
				SendByte[0] = 0x5A;
				SendByte[2] = 0x04;
				for (byte i = 0; i != arr.Length; i++) SendByte[3 + i] = arr[i];
				SendByte[11] = GlobalFun.GetCheckSum(SendByte, 11);
			}
		}

		public void Command_SetDelayOff(byte[] arr, ushort ticks)
		{
			if (arr.Length <= 4)
			{
				SendByte[0] = 0x5A;
				SendByte[2] = 0x05;
				for (byte i = 0; i != arr.Length; i++) SendByte[3 + i] = arr[i];
				// Ticks go high byte first: 300 (0x012C) gives byte 7 = 0x01 and byte 8 = 0x2C.
				SendByte[7] = (byte)(ticks >> 8);
				SendByte[8] = (byte)(ticks & 0xFF);
				SendByte[11] = GlobalFun.GetCheckSum(SendByte, 11);
			}
		}

		public void Command_ReadStatus()
		{
			// There is no payload, so bytes 3 to 10 keep whatever earlier calls wrote.
			SendByte[0] = 0x5A;
			SendByte[2] = 0x06;
			SendByte[11] = GlobalFun.GetCheckSum(SendByte, 11);
		}

		public void Command_GetMACAddress()
		{
			SendByte[0] = 0x5A;
			SendByte[2] = 0xf0;
			SendByte[11] = GlobalFun.GetCheckSum(SendByte, 11);
		}
	}
}
