using System;

namespace Syvafen.Fenix.Utilities
{
	public sealed class NullableRoutines
	{
		public static bool EvaluateEquals(object thisValue, object value)
		{
			// Two nulls count as equal; a null is never equal to a non-null value.
			if (thisValue == null)
			{
				return value == null;
			}
			//equals for not null value, works well in majority of situations
			else
			{
				return thisValue.Equals(value);
			}
		}
		public static int EvaluateGetHashCode(object value)
		{
			if (value != null)
			{
				return value.GetHashCode();
			}
			else
			{
				// Null hashes to 0, so null and any value whose own hash is 0 share a bucket.
				return 0; 
			}
		}

		private NullableRoutines()
		{
		}
	}
}
