// Builds a few 12-byte command frames and prints them in hex.
using System;
using EIoCardUDP_Csharp;

/// <summary>
/// One command object is reused: each Command_ call fills its SendByte, so each frame is printed
/// before the next call.
/// </summary>
static class Program
{
	static void Main()
	{
		var command = new EIoCardCommandClass();
		command.Command_GetMACAddress();
		Console.WriteLine("get MAC address:  " + BitConverter.ToString(command.SendByte));
		command.Command_SetBitOn(new byte[] { 0x01, 0x00, 0x00, 0x00 });
		Console.WriteLine("set output 1 on:  " + BitConverter.ToString(command.SendByte));
		// 300 is 0x012C, so the delay follows the mask high byte first: 0x01, then 0x2C.
		command.Command_SetDelayOff(new byte[] { 0x01, 0x00, 0x00, 0x00 }, 300);
		Console.WriteLine("off after 300:    " + BitConverter.ToString(command.SendByte));
	}
}
