/*
 * Stand-in for the control card: a device that is not rebuilt here. It listens on UDP 10086 at the
 * address given on the command line (127.0.0.1 when none), keeps the state of one card and answers
 * each frame from that state, laid out as ConfigWin's AddMsg reads it.
 */
using System;
using System.Net;
using System.Net.Sockets;
using LcdPicture;

namespace CardStandIn
{
	static class Program
	{
		static byte[] mac = { 0x00, 0x1A, 0x2B, 0x3C, 0x4D, 0x5E };
		static byte[] ip = { 192, 168, 0, 170 }, mask = { 255, 255, 255, 0 }, gateway = { 192, 168, 0, 1 };
		static byte inCount = 8, outCount = 8;
		static byte[] inputConfig = new byte[23];

		static void Main(string[] args)
		{
			var address = IPAddress.Parse(args.Length > 0 ? args[0] : "127.0.0.1");
			var udp = new UdpClient(new IPEndPoint(address, 10086));
			Console.WriteLine("card stand-in listening on " + address + ":10086");
			while (true)
			{
				var sender = new IPEndPoint(IPAddress.Any, 0);
				byte[] frame = udp.Receive(ref sender);
				byte[] reply = Answer(frame);
				if (reply != null) udp.Send(reply, reply.Length, sender);
			}
		}

		static byte[] Answer(byte[] frame)
		{
			if (frame.Length == 12 && frame[0] == 0x5A && frame[2] == 0xF0)
			{
				Console.WriteLine("get MAC");
				var command = new EIoCardCommandClass();
				Array.Copy(mac, 0, command.SendByte, 3, 6);
				command.SendByte[9] = inCount;
				command.SendByte[10] = outCount;
				command.Command_GetMACAddress();
				return command.SendByte;
			}
			if (frame.Length < 4 || frame[0] != frame.Length || frame[1] != 0x5A)
			{
				Console.WriteLine("frame not taken: " + BitConverter.ToString(frame));
				return null;
			}
			switch (frame[2])
			{
				case 0xF1:
					Array.Copy(frame, 3, ip, 0, 4);
					Array.Copy(frame, 7, mask, 0, 4);
					Array.Copy(frame, 11, gateway, 0, 4);
					Console.WriteLine("set net parameters: " + new IPAddress(ip) + " " + new IPAddress(mask) + " " + new IPAddress(gateway));
					return null;
				case 0xF2:
					Console.WriteLine("get net parameters");
					byte[] net = Reply(0xF2, 25);
					Array.Copy(ip, 0, net, 3, 4);
					Array.Copy(mask, 0, net, 7, 4);
					Array.Copy(gateway, 0, net, 11, 4);
					Array.Copy(mac, 0, net, 16, 6);
					net[22] = inCount;
					net[23] = outCount;
					return Sign(net);
				case 0xF3:
					Console.WriteLine("reset: the card restarts");
					return null;
				case 0xF4:
					Array.Copy(frame, 3, inputConfig, 0, 23);
					Console.WriteLine("write input config: " + BitConverter.ToString(inputConfig));
					return null;
				case 0xF5:
					Console.WriteLine("read input config");
					byte[] config = Reply(0xF5, 27);
					Array.Copy(inputConfig, 0, config, 3, 23);
					return Sign(config);
			}
			Console.WriteLine("command not known: " + BitConverter.ToString(frame));
			return null;
		}

		static byte[] Reply(byte command, int length)
		{
			var reply = new byte[length];
			reply[0] = (byte)length;
			reply[1] = 0x5A;
			reply[2] = command;
			return reply;
		}

		/// <summary>
		/// ConfigWin checks the last byte against the checksum of all bytes but the last two.
		/// </summary>
		static byte[] Sign(byte[] reply)
		{
			reply[reply.Length - 1] = GlobalFun.GetCheckSum(reply, reply.Length - 2);
			return reply;
		}
	}
}
