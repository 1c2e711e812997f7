// Builds a 12-byte command frame and a few Ex frames, and prints them in hex; an Ex frame's length
// is its byte 0.
using System;
using LcdPicture;

static class Program
{
	static void Main()
	{
		var command = new EIoCardCommandClass();
		command.Command_ReadStatus();
		Console.WriteLine("read status:      " + BitConverter.ToString(command.SendByte));

		var ex = new EIoCardExCommandClass();
		ex.Command_GetNetParm();
		Console.WriteLine("get net params:   " + BitConverter.ToString(ex.SendByte, 0, ex.SendByte[0]));
		byte[] parameters = { 192, 168, 0, 171, 255, 255, 255, 0, 192, 168, 0, 1, 0 };
		ex.Command_SetNetParm(parameters, (uint)parameters.Length);
		Console.WriteLine("set net params:   " + BitConverter.ToString(ex.SendByte, 0, ex.SendByte[0]));
		ex.Command_SetLcdLogoTime(500);
		Console.WriteLine("LCD logo time:    " + BitConverter.ToString(ex.SendByte, 0, ex.SendByte[0]));
	}
}
