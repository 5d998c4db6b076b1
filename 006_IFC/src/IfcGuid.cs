using System;

namespace IFC
{
	/// <summary>
	/// Global identifiers of the exchange file: a new Guid written in the standard 22-character
	/// compressed form, 128 bits as one base-64 digit of 2 bits followed by 21 digits of 6 bits
	/// over the alphabet 0-9, A-Z, a-z, _ and $.
	/// </summary>
	public static class IfcGuid
	{
		const string cifre = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz_$";

		public static string NewGUIDString()
		{
			// The 16 bytes in the order the Guid is written (Data1, Data2, Data3 most significant
			// byte first, then Data4).
			string hex = Guid.NewGuid().ToString("N");
			byte[] b = new byte[16];
			for (int i = 0; i < 16; i++) b[i] = Convert.ToByte(hex.Substring(2 * i, 2), 16);
			char[] res = new char[22];
			Cifre(b[0], res, 0, 2);
			for (int k = 0; k < 5; k++)
				Cifre((b[1 + 3 * k] << 16) | (b[2 + 3 * k] << 8) | b[3 + 3 * k], res, 2 + 4 * k, 4);
			return new string(res);
		}

		static void Cifre(int num, char[] res, int ini, int n)
		{
			for (int i = n - 1; i >= 0; i--)
			{
				res[ini + i] = cifre[num % 64];
				num /= 64;
			}
		}
	}
}
