/*
 * Helpers shared by the command builders.
 */
namespace LcdPicture
{
	public static class GlobalFun
	{
		/// <summary>
		/// The low byte of the sum of arr[0] to arr[n-1].
		/// </summary>
		public static byte GetCheckSum(byte[] arr, int n)
		{
			int sum = 0;
			for (int i = 0; i < n; i++) sum += arr[i];
			return (byte)sum;
		}
	}
}
