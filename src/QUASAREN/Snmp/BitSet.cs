using System;

namespace QUASAREN.Snmp
{
	/// <summary>
	/// BitSet class for management of a fixed-size array of bits.
	/// </summary>

	public class BitSet
	{
		private uint nbits;
		public uint size;
		public Int32[] bits;

		//------------------------ public properties

        /// <summary>
        /// Gets the length of the bit array.
        /// </summary>
        public Int32 Length
        {
            get
            {
                return (int)nbits;
            }
        }

		//------------------------ constructors

		/// <summary>
		/// Creates a new bitset.  All bits are initially false.
		///
		/// nbit is the number of bits (storage rounded up to 32 bits)
		/// </summary>
		public BitSet (uint nbit) 
		{
			nbits = nbit;
			// Storage is rounded up to whole 32-bit words, e.g. 33 bits need (33 + 31) / 32 = 2
			// words.
			size  = (nbit + 31) / 32;
			bits = new Int32[(int)size];
		}

		public BitSet (BitSet v) 
		{
			nbits = v.nbits;
			size = v.size;
			bits = (Int32 []) v.bits.Clone();
		}

		//----------------- public methods ------------------- 

		public bool this[uint n]
		{
			get
			{
				// Bit 0 is the most significant bit of word 0, e.g. bit 33 is mask 1 << 30 in word
				// 1.
				return ((bits[n >> 5] & (1 << (31 - ((int)n & 31)))) == 0) ? false : true;
			}
			set
			{
				int bit = 1 << (31 - ((int)n & 31));
				if (value) 
					bits[n >> 5] |= bit;
				else
					bits[n >> 5] &= ~bit;
			}
		}

		// Logical AND operation of this instance with b
		public BitSet And (BitSet b) 
		{
			// The result takes this instance's length; b must hold at least as many words.
			BitSet a = new BitSet (nbits);
			for (uint i = 0; i < size; i++) 
				a.bits[i] = bits[i] & b.bits[i];
			return (a);
		}

		// Logical OR operation of this instance with b
		public BitSet Or (BitSet b) 
		{
			BitSet a = new BitSet (nbits);
			for (uint i = 0; i < size; i++) 
				a.bits[i] = bits[i] | b.bits[i];
			return (a);    
		}

		/**
		 * Return the number of bits set to true in this BitSet.
		 *
		 * @return the number of bits set to true in this BitSet.
		 */
		public uint Card  
		{
			get 
			{
				uint s = 0;
				for (uint i = 0; i < nbits; i++) 
					if (this [i])
						s++;
				return s;

			}
		}
		
		// Concatenate a and this
		public  BitSet Cat (BitSet b) 
		{
			// The result holds this instance's bits first, then b's, e.g. 3 bits + 2 bits give 5
			// bits with b starting at index 3.
			BitSet a = new BitSet (nbits + b.nbits);
			uint k = 0;
			for (uint i = 0; i < nbits; i++) 
				a [k++] = this [i];
			for (uint i = 0; i < b.nbits; i++) 
				a [k++] = b [i];
			return (a);
		}

		public override bool Equals (object o) 
		{
			BitSet b = (BitSet) o;
			// Only the words are compared, so sets of different bit counts that share a word count
			// and contents are equal.
			for (int i = 0; i < size; i++ )
				if (bits [i] != b.bits [i])
					return false;
			return true;
		}

		public override int GetHashCode () 
		{
			int retVal = 0;
			// The sum may wrap around; int addition here is unchecked by default.
			for (uint i = 0; i < size; i++) 
				retVal += bits [i];
            return retVal;
		}

		public override string ToString ()
		{
			string s = "";
			for (int i = 0; i < nbits; i++)
				if (this [(uint)i])
					s += "1";
				else
					s += "0";
			return s;
		}
	}
}
