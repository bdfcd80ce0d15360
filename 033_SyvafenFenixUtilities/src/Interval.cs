/*
 * Holds a generic min and max pair; the emptiness checks compare the ends through IComparable<T>,
 * while equality and hashing compare each end with null-tolerant helpers.
 */
using System;

namespace Syvafen.Fenix.Utilities
{
	public class Interval<T>
	{
		private T min;
		private T max;
		public T Min
		{
			get {return min;}
			set {min = value;}
		}
		public T Max
		{
			get {return max;}
			set {max = value;}
		}

		public bool IsEmpty
		{
			// Empty means min exceeds max: Min 5, Max 3 is empty, while Min 4, Max 4 is degenerate
			// instead.
			get {return compareMinToMax() > 0;}
		}
		public bool IsDegenerate
		{
			get {return compareMinToMax() == 0;}
		}
		private int compareMinToMax()
		{
			// T must implement IComparable<T> and min must be non-null, or this cast or call
			// throws.
			return ((IComparable<T>)min).CompareTo(max);
		}

		public override bool Equals(object obj)
		{
			if (obj == null)
			{
				return false;
			}
			Interval<T> otherInterval = obj as Interval<T>;
			if (otherInterval == null)
			{
				return false;
			}

			return NullableRoutines.EvaluateEquals(min, otherInterval.Min) 
				&& NullableRoutines.EvaluateEquals(max, otherInterval.Max); 
		}
		public override int GetHashCode()
		{
			return NullableRoutines.EvaluateGetHashCode(min) ^ 
				NullableRoutines.EvaluateGetHashCode(max);
		}

		public Interval(T min, T max)
		{
			this.min = min;
			this.max = max;
		}
		public Interval()
		{
		}
	}
}
