using System;
using System.Collections;

namespace QUASAREN.Snmp
{
	public class Integer
	{
		public byte[] octVal;

		public Integer( byte[] b)
		{
			octVal = b;
		}

		public Integer( int iVal)
		{		
			// Small values take one byte: -5 is stored as 0xFB.
			if (iVal >= -127 && iVal <= 127) 
			{
				octVal = new byte[1];
				octVal[0] = (byte) iVal;
				return;
			}
		
			ArrayList list = new ArrayList();
			int i = (int) iVal;
			// Strips bytes until only sign fill is left, most significant byte ending first; e.g.
			// 300 gives 0x01 0x2C.
			while ( i != 0 && i != -1)
			{
				list.Add((byte) (i & 0xFF));
				i >>= 8;
			}
			// A sign octet is kept when the top octet's high bit would read as the wrong sign, e.g.
			// 128 gives 0x00 0x80 and -129 gives 0xFF 0x7F.
			if ((i == 0) == (((byte) list[list.Count - 1] & 0x80) != 0))
				list.Add((byte) i);

			octVal = new byte[list.Count];
			int j=0;
			for (int k=list.Count - 1;k>= 0;k--)
				octVal[j++] = (byte) list[k];					
		}
		
		public Integer( long i64Val)
		{		
			
			if (i64Val >= -127 && i64Val <= 127) 
			{
				octVal = new byte[1];
				octVal[0] = (byte) i64Val;
				return;
			}
		
			ArrayList list = new ArrayList();
			long i = i64Val;
		
			while ( i != 0 && i != -1)
			{
				list.Add((byte) (i & 0xFF));
				i >>= 8;
			}
			if ((i == 0) == (((byte) list[list.Count - 1] & 0x80) != 0))
				list.Add((byte) i);

			octVal = new byte[list.Count];
			int j=0;
			for (int k=list.Count - 1;k>= 0;k--)
				octVal[j++] = (byte) list[k];					
		}
		public static implicit operator int(Integer x) 
		{			
			if (x.octVal.Length > 4) 
			{
				throw new Exception("truncation error for 32-bit integer coding");
			}

			// The first octet's high bit is the sign, so the value starts from all ones when set.
			int i = (x.octVal.Length > 0 && x.octVal[0] > 0x7F) ? -1 : 0;
			for (int j=0;j<x.octVal.Length;j++)
				i = (i << 8) | x.octVal[j];
			return i;
		}

		public static implicit operator long(Integer x) 
		{			
			long i = (x.octVal.Length > 0 && x.octVal[0] > 0x7F) ? -1 : 0;

			if (x.octVal.Length > 8) 
				throw new Exception("truncation error for 64-bit integer coding");
			for (int j=0;j<x.octVal.Length;j++)
				i = (i << 8) | x.octVal[j];
			return i;
		}

		public override string ToString()
		{
			return ((long)this ).ToString();
		}
	}
}
