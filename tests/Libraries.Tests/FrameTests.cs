/*
 * Checks the frames that both card libraries build. The 12-byte builders of each namespace go
 * through the same calls and AssertFrame. The Ex builder goes through AssertExFrame, where byte 0
 * holds the length and the last byte holds the checksum, XORed with 0xA5 for the display commands.
 * The picture frame is too long for its length byte, so it is checked byte by byte.
 */
using System;
using System.Linq;
using Xunit;
using Card001 = EIoCardUDP_Csharp.EIoCardCommandClass;
using Card002 = LcdPicture.EIoCardCommandClass;
using LcdPicture;

public class FrameTests
{
	/// <summary>
	/// These bytes are distinct and nonzero, so a shifted or dropped data byte changes the compared
	/// array.
	/// </summary>
	static readonly byte[] Mask = { 0x11, 0x22, 0x33, 0x44 };

	/// <summary>
	/// Sums as int, then keeps the low byte, as GlobalFun.GetCheckSum does; for example 0x5A + 0x01
	/// gives 0x5B.
	/// </summary>
	static byte Sum(byte[] frame, int count) => (byte)frame.Take(count).Sum(b => b);

	/// <summary>What a card checks of a 12-byte frame: header, command, data bytes and checksum.</summary>
	static void AssertFrame(byte[] frame, byte command, byte[] data)
	{
		Assert.Equal(12, frame.Length);
		Assert.Equal(0x5A, frame[0]);
		Assert.Equal(command, frame[2]);
		// Only data.Length bytes from byte 3 are compared, so bytes after the data go unchecked.
		Assert.Equal(data, frame.Skip(3).Take(data.Length).ToArray());
		Assert.Equal(Sum(frame, 11), frame[11]);
	}

	[Fact]
	public void Library001BuildsEachTwelveByteFrame()
	{
		var c = new Card001();
		c.Command_SetBitOn(Mask); AssertFrame(c.SendByte, 0x01, Mask);
		c.Command_SetBitOff(Mask); AssertFrame(c.SendByte, 0x02, Mask);
		c.Command_SetBitXor(Mask); AssertFrame(c.SendByte, 0x03, Mask);
		c.Command_SetBitOutput(Mask); AssertFrame(c.SendByte, 0x04, Mask);
		c.Command_SetDelayOff(Mask, 300); AssertFrame(c.SendByte, 0x05, Mask.Concat(new byte[] { 0x01, 0x2C }).ToArray());
		// ReadStatus and GetMACAddress take no mask, yet the test expects Mask still at bytes 3 to
		// 6, left there by the earlier calls on the same object.
		c.Command_ReadStatus(); AssertFrame(c.SendByte, 0x06, Mask);
		c.Command_GetMACAddress(); AssertFrame(c.SendByte, 0xF0, Mask);
	}

	[Fact]
	public void Library002BuildsEachTwelveByteFrame()
	{
		var c = new Card002();
		c.Command_SetBitOn(Mask); AssertFrame(c.SendByte, 0x01, Mask);
		c.Command_SetBitOff(Mask); AssertFrame(c.SendByte, 0x02, Mask);
		c.Command_SetBitXor(Mask); AssertFrame(c.SendByte, 0x03, Mask);
		c.Command_SetBitOutput(Mask); AssertFrame(c.SendByte, 0x04, Mask);
		c.Command_SetDelayOff(Mask, 300); AssertFrame(c.SendByte, 0x05, Mask.Concat(new byte[] { 0x01, 0x2C }).ToArray());
		c.Command_ReadStatus(); AssertFrame(c.SendByte, 0x06, Mask);
		c.Command_GetMACAddress(); AssertFrame(c.SendByte, 0xF0, Mask);
	}

	[Fact]
	public void ArrayLongerThanFourBytesLeavesFrameUntouched()
	{
		var five = new byte[] { 9, 9, 9, 9, 9 };
		// The constructor argument becomes byte 2, with 0x5A at byte 0 and every other byte zero.
		var c1 = new Card001(0x06);
		var c2 = new Card002(0x06);
		c1.Command_SetBitOn(five);
		c2.Command_SetDelayOff(five, 300);
		// The frame is unchanged, so checksum byte 11 stays 0 rather than 0x60 (0x5A + 0x06).
		Assert.Equal(new byte[] { 0x5A, 0, 0x06, 0, 0, 0, 0, 0, 0, 0, 0, 0 }, c1.SendByte);
		Assert.Equal(new byte[] { 0x5A, 0, 0x06, 0, 0, 0, 0, 0, 0, 0, 0, 0 }, c2.SendByte);
	}

	/// <summary>Byte 0 the length, byte 1 0x5A, byte 2 the command, payload from 3, checksum last.</summary>
	static void AssertExFrame(byte[] buffer, byte command, byte[] payload, byte xor = 0)
	{
		int len = buffer[0];
		// The length counts 3 header bytes, the payload and 1 checksum byte; for GetNetParm that
		// is 3 + 0 + 1 = 4.
		Assert.Equal(3 + payload.Length + 1, len);
		Assert.Equal(0x5A, buffer[1]);
		Assert.Equal(command, buffer[2]);
		Assert.Equal(payload, buffer.Skip(3).Take(payload.Length).ToArray());
		// The checksum covers bytes 0 to len-2 and is XORed with xor; the default of 0 leaves a
		// plain sum.
		Assert.Equal((byte)(Sum(buffer, len - 1) ^ xor), buffer[len - 1]);
	}

	[Fact]
	public void ExFramesCarryLengthCommandPayloadAndChecksum()
	{
		// The values run 17 to 221 and 11 to 253, all distinct and within a byte.
		var net = Enumerable.Range(1, 13).Select(i => (byte)(i * 17)).ToArray();
		var config = Enumerable.Range(1, 23).Select(i => (byte)(i * 11)).ToArray();
		var c = new EIoCardExCommandClass();
		c.Command_SetNetParm(net, (uint)net.Length); AssertExFrame(c.SendByte, 0xF1, net);
		c.Command_GetNetParm(); AssertExFrame(c.SendByte, 0xF2, new byte[0]);
		c.Command_ResetSystem(); AssertExFrame(c.SendByte, 0xF3, new byte[0]);
		c.Command_WriteConfigInput(config, (byte)config.Length); AssertExFrame(c.SendByte, 0xF4, config);
		c.Command_ReadConfigInput(); AssertExFrame(c.SendByte, 0xF5, new byte[0]);
	}

	[Fact]
	public void DisplayFramesXorTheirChecksumWithA5()
	{
		var c = new EIoCardExCommandClass();
		c.Command_GetLcdSize(); AssertExFrame(c.SendByte, 0xA1, new byte[0], 0xA5);
		c.Command_SetLcdLogoTime(300); AssertExFrame(c.SendByte, 0xA3, new byte[] { 0x01, 0x2C }, 0xA5);

		var picture = Enumerable.Range(0, 256).Select(i => (byte)i).ToArray();
		// 256 picture bytes, 2 address bytes and 4 framing bytes make 262, more than byte 0 can
		// hold, so the test expects 0xFF there and finds the checksum at 261.
		c.Command_SendPicData(0x0102, picture, (ushort)picture.Length);
		Assert.Equal(0xFF, c.SendByte[0]);
		Assert.Equal(0x5A, c.SendByte[1]);
		Assert.Equal(0xA2, c.SendByte[2]);
		Assert.Equal(new byte[] { 0x01, 0x02 }, c.SendByte.Skip(3).Take(2).ToArray());
		Assert.Equal(picture, c.SendByte.Skip(5).Take(256).ToArray());
		Assert.Equal((byte)(Sum(c.SendByte, 261) ^ 0xA5), c.SendByte[261]);
	}
}
