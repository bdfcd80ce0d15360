/*
 * Keeps integers inside an inclusive range. Text is parsed and clamped, then stepped by one
 * without leaving the range.
 */
using System;
using System.Linq;

namespace Syvafen.IDM.Client.UserControls
{
    public static class MathUtil
    {

        public static int IncrementDecrementNumber(string num, int minValue, int maxVal, bool increment)
        {
            int numToUpdate = ValidateNumber(num, minValue, maxVal);
            if (increment)
            {
                // Clamping after the step holds the edge: with maxVal 10, "10" gives 10 again
                // rather than 11.
                numToUpdate = Math.Min(numToUpdate + 1, maxVal);
            }
            else
            {
                numToUpdate = Math.Max(numToUpdate - 1, minValue);
            }
            return numToUpdate;
        }

        public static int ValidateNumber(string newNum, int minValue, int maxValue)
        {
            int num;
            if (!int.TryParse(newNum, out num))
            {
                // Unparsable text returns 0 as is, without applying minValue or maxValue.
                return 0;
            }
            return ValidateNumber(num, minValue, maxValue);
        }

        public static int ValidateNumber(int newNum, int minValue, int maxValue)
        {
            // E.g. (15, 1, 10): Max gives 15, then Min gives 10; if minValue exceeds maxValue,
            // maxValue wins.
            newNum = Math.Max(newNum, minValue);
            newNum = Math.Min(newNum, maxValue);
            return newNum;
        }
    }
}
