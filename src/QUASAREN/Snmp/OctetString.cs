/*
 * Holds raw bytes as an octet string, built from a whole array or a slice; + joins two into a new
 * one.
 */
namespace QUASAREN.Snmp
{
	public class OctetString
	{
		public byte[] octVal;

		public OctetString( byte[] b)
		{
			octVal = b;
		}

		/// <summary>
		/// Copies len bytes from pos, so b needs at least pos+len bytes.
		/// </summary>
		public OctetString( byte[] b, uint pos, uint len) 
		{
			octVal = new byte [len];
			for (int i=0;i<len;i++) 
				octVal[i] = b[pos+i];
		}

		/// <summary>
		/// The result holds a's bytes then b's.
		/// </summary>
		public static OctetString operator + (OctetString a, OctetString b) 
		{
			byte [] one = new byte [a.octVal.Length + b.octVal.Length];

			int j;
			for (j = 0; j < a.octVal.Length; j++)
				one [j] = a.octVal [j];
			for (j = 0; j < b.octVal.Length; j++)
				one [j + a.octVal.Length] = b.octVal [j];
			return new OctetString (one);
		}
	}
}
