/*
 * Builds variable-length packets in a 300-byte buffer. Byte 0 holds the total length including the
 * checksum, byte 1 is 0x5A, byte 2 the command, the payload starts at byte 3, and the checksum
 * sits at index length minus one over all earlier bytes. The display commands A1, A2 and A3 XOR
 * that checksum with 0xA5.
 */
using System;

namespace LcdPicture
{
	public class EIoCardExCommandClass
	{
		public byte[] SendByte = new byte[300];

		public EIoCardExCommandClass()
		{
			Array.Clear(SendByte, 0, SendByte.Length);
			SendByte[1] = 0x5A;
		}

		public void Command_SetNetParm(byte[] arr, uint len)
		{
			Array.Copy(arr, 0, SendByte, 3, len);
			SendByte[1] = 0x5A;
			SendByte[2] = 0xF1;
			// The length counts three header bytes, the payload and one checksum byte. For len 10
			// this gives 14, with the checksum at index 13 over bytes 0 to 12.
			SendByte[0] = (byte)(3 + len + 1);
			SendByte[SendByte[0] - 1] = GlobalFun.GetCheckSum(SendByte, SendByte[0] - 1);
		}

		public void Command_GetNetParm()
		{
			SendByte[1] = 0x5A;
			SendByte[2] = 0xF2;
			SendByte[0] = 4;
			SendByte[SendByte[0] - 1] = GlobalFun.GetCheckSum(SendByte, SendByte[0] - 1);
		}

		public void Command_ResetSystem()
		{
			SendByte[1] = 0x5A;
			SendByte[2] = 0xF3;
			SendByte[0] = 4;
			SendByte[SendByte[0] - 1] = GlobalFun.GetCheckSum(SendByte, SendByte[0] - 1);
		}

		public void Command_WriteConfigInput(byte[] arr, byte len)
		{
			Array.Copy(arr, 0, SendByte, 3, len);
			SendByte[1] = 0x5A;
			SendByte[2] = 0xF4;
			SendByte[0] = (byte)(3 + len + 1);
			SendByte[SendByte[0] - 1] = GlobalFun.GetCheckSum(SendByte, SendByte[0] - 1);
		}

		public void Command_ReadConfigInput()
		{
			SendByte[1] = 0x5A;
			SendByte[2] = 0xF5;
			SendByte[0] = 4;
			SendByte[SendByte[0] - 1] = GlobalFun.GetCheckSum(SendByte, SendByte[0] - 1);
		}

		public void Command_GetLcdSize()
		{
			SendByte[1] = 0x5A;
			SendByte[2] = 0xA1;
			SendByte[0] = 4;
			SendByte[SendByte[0] - 1] = GlobalFun.GetCheckSum(SendByte, SendByte[0] - 1);
			// The checksum is XORed with 0xA5 only for display commands.
			SendByte[SendByte[0] - 1] ^= 0xA5;
		}

		public void Command_SetLcdLogoTime(ushort ticks)
		{
			SendByte[1] = 0x5A;
			SendByte[2] = 0xA3;
			SendByte[0] = 6;
			SendByte[3] = (byte)(ticks >> 8);
			SendByte[4] = (byte)(ticks & 0xFF);
			SendByte[SendByte[0] - 1] = GlobalFun.GetCheckSum(SendByte, SendByte[0] - 1);
			SendByte[SendByte[0] - 1] ^= 0xA5;
		}

		public void Command_SendPicData(ushort index, byte[] arrTemp, ushort size)
		{
			// The picture packet is a fixed 262 bytes whatever the size. Byte 0 holds 0xFF instead
			// of the length. The index is high byte first in bytes 3 and 4, data starts at byte 5,
			// and the checksum goes at byte 261.
			ushort len = 262;
			SendByte[1] = 0x5A;
			SendByte[0] = 0xFF;
			SendByte[2] = 0xA2;
			SendByte[3] = (byte)(index >> 8);
			SendByte[4] = (byte)index;
			Array.Copy(arrTemp, 0, SendByte, 5, size);
			SendByte[len - 1] = GlobalFun.GetCheckSum(SendByte, len - 1);
			SendByte[len - 1] ^= 0xA5;
		}
	}
}
