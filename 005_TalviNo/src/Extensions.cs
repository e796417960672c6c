using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace TalviNo
{
    /// <summary>
    /// Extension methods
    /// </summary>
    public static class Extensions
    {
        /// <summary>
        /// Rounds the number to a certain number of significant digits
        /// </summary>
        /// <param name="d"></param>
        /// <param name="digits">From Origin: Controls the precision of the result. This value must be less than 15.</param>
        /// <returns></returns>
        public static double RoundToSignificantDigits(this double d, int digits)
        {
            // The invariant culture keeps the decimal separator a dot in every locale, which the
            // search below relies on.
            string temp = d.ToString("0.###############", CultureInfo.InvariantCulture.NumberFormat);

            // A value with no dot, such as a whole number, comes back unchanged.
            if (!temp.Contains("."))
                return d;

            string afterDecimal = temp.Substring(temp.IndexOf(".") + 1);
            // Counts the zeros right after the dot, so digits applies from the first non-zero
            // decimal. For example, 0.00123456 with 3 digits gives zeroCount 2, rounds to 5
            // decimals and returns 0.00123. For 123.456 with 2 digits nothing is counted and the
            // result is 123.46.
            int zeroCount = 0;
            char digit = afterDecimal[0];
            while (digit == '0')
            {
                if (zeroCount > afterDecimal.Length-1)
                    break;

                zeroCount++;
                digit = afterDecimal[zeroCount];
            }

            // Math.Round accepts at most 15 decimals, so the count is capped there.
            return Math.Round(d, Math.Min(digits + zeroCount, 15));
        }

        /// <summary>
        /// Gets the median value of an IEnumerable
        /// </summary>
        /// <param name="values"></param>
        /// <returns></returns>

        public static double Median(this IEnumerable<double> values)
        {
            // Empty input throws. The values are copied before sorting, so the caller's collection
            // keeps its order.
            if (values.Count() == 0)
                throw new System.ArgumentException("There must be at least one value!");

            var sortedValues = new List<double>(values);
            sortedValues.Sort();
            // size is count + 1, so an odd size means an even count. With 4 values size is 5 and
            // the mean of indexes 1 and 2 is returned; with 3 values size is 4 and index 1 is
            // returned.
            var size = sortedValues.Count() + 1;

            if (size % 2 != 0)
            {
                var lowerIndex = (int)Math.Floor(size / 2d) - 1;
                var upperIndex = (int)Math.Ceiling(size / 2d) - 1;
                return (sortedValues[lowerIndex] + sortedValues[upperIndex]) / 2d;
            }
            else
            {
                var medianIndex = (int)(size / 2d) - 1;
                return sortedValues[medianIndex];
            }

        }

        /// <summary>
        /// Gets the median value of an IEnumerable
        /// </summary>
        /// <param name="values"></param>
        /// <returns></returns>
        public static float Median(this IEnumerable<float> values)
        {
            if (values.Count() == 0)
                throw new System.ArgumentException("There must be at least one value!");

            var sortedValues = new List<float>(values);
            sortedValues.Sort();
            // Same index rule as the double overload; the two middle values are averaged in float
            // arithmetic.
            var size = sortedValues.Count() + 1;

            if (size % 2 != 0)
            {
                var lowerIndex = (int)Math.Floor(size / 2f) - 1;
                var upperIndex = (int)Math.Ceiling(size / 2f) - 1;
                return (sortedValues[lowerIndex] + sortedValues[upperIndex]) / 2f;
            }
            else
            {
                var medianIndex = (int)(size / 2d) - 1;
                return sortedValues[medianIndex];
            }

        }


        /// <summary>
        /// Get the percentile of a value
        /// </summary>
        /// <param name="values"></param>
        /// <param name="p">A value between 0.05 (5%) and 1</param>
        /// <returns>The value specified by the percentile p</returns>
        public static double Percentile(this IEnumerable<double> values, double p)
        {
            if (values.Count() == 0)
                throw new ArgumentException("The list must have at least one value!");

            // A single value is returned for any p, before p is checked.
            if (values.Count() == 1)
                return values.Single();

            if (p < 0)
                throw new ArgumentException("p must have a positive value!");


            List<double> sortedValues = new List<double>(values);
            sortedValues.Sort();

            // p of 1 or more returns the largest value.
            if (p >= 1)
                return sortedValues.Last();

            var nP = (sortedValues.Count + 1) * p;
            // One-based fractional rank, interpolated between neighbours. For {1,2,3,4,5} and p =
            // 0.3 the index is 2.2, so the result is 2 + 0.2 * (3 - 2) = 2.2.
            var index = p * (sortedValues.Count - 1) + 1;

            double factor1, factor2;
            // For small p the first two values are used; p = 0 gives index 1 and returns the
            // smallest value.
            if (nP < 1)
            {
                factor1 = sortedValues[0];
                factor2 = sortedValues[1];
            }
            else
            {
                factor1 = sortedValues[(int)Math.Floor(index) - 1];
                factor2 = sortedValues[(int)Math.Floor(index)];
            }

            if (factor1 == factor2)
                return factor1;

            var fractionPart = index - Math.Floor(index);
            double result = factor1 + fractionPart * (factor2 - factor1);
            return result;
        }

        /// <summary>
        /// Unbiased estimator of the standard deviation of an ienumerable of doubles (sample standard deviation)
        ////(1/(n - 1)) like Excel's STDEV.S function
        /// </summary>
        /// <param name="values"></param>
        /// <returns></returns>
        public static double StdDev(this IEnumerable<double> values)
        {
            double ret = 0;
            double s = 0;
            double mean = 0;
            int k = 0;
            // Single-pass running mean (Welford), so the sequence is enumerated only once. mean_
            // is the distance to the mean before the update, and s sums the squared deviations.
            // For example, {2,4,4,4,5,5,7,9} gives s = 32 and sqrt(32 / 7) ≈ 2.14.
            foreach (double x in values)
            {
                k++;
                var mean_ = x - mean;
                mean += mean_ / k;
                s += mean_ * (x - mean);
            }
            // Empty or one-value input returns 0.
            if (k > 1)
            {
                //(1/(n-1)) version for estimation of the standard deviation of the population from a sample
                ret = Math.Sqrt(s / (k - 1));
            }
            return ret;
        }

        /// <summary>
        /// Unbiased estimator of the standard deviation of an ienumerable of floats (sample standard deviation)
        ////(1/(n - 1)) like Excel's STDEV.S function
        /// </summary>
        /// <param name="values"></param>
        /// <returns></returns>
        public static float StdDev(this IEnumerable<float> values)
        {
            float ret = 0;
            float s = 0;
            float mean = 0;
            int k = 0;
            foreach (float x in values)
            {
                k++;
                // Same as the double overload, but s and mean are kept in float, so long or
                // large-valued inputs lose more precision.
                var mean_ = x - mean;
                mean += mean_ / k;
                s += mean_ * (x - mean);
            }
            if (k > 1)
            {
                //(1/(n-1)) version for estimation of the standard deviation of the population from a sample
                ret = (float)Math.Sqrt(s / (k - 1));
            }
            return ret;
        }



        /// <summary>
        /// Unbiased estimator of the standard deviation of the selected ienumerable of doubles (sample standard deviation)
        ////(1/(n - 1)) like Excel's STDEV.S function
        /// </summary>
        /// <param name="values"></param>
        /// <returns></returns>
        public static double StdDev<TSource>(this IEnumerable<TSource> source, Func<TSource, double> selector)
        {
            // Select is lazy, so the selector runs once per item during the single pass.
            return StdDev(source.Select(selector));
        }

        /// <summary>
        /// Unbiased estimator of the standard deviation of the selected ienumerable of floats (sample standard deviation)
        ////(1/(n - 1)) like Excel's STDEV.S function
        /// </summary>
        /// <param name="values"></param>
        /// <returns></returns>
        public static float StdDev<TSource>(this IEnumerable<TSource> source, Func<TSource, float> selector)
        {
            return StdDev(source.Select(selector));
        }


        // get / set to use just like javascript (substring/right/remove)
        /// <summary>
        /// like substring
        /// </summary>
        /// <param name="s"></param>
        /// <param name="length"></param>
        /// <returns></returns>
        public static string Left(this string s, int length)
        {
            // A negative length counts as 0, and a null string throws. "abcdef".Left(3) is "abc".
            length = Math.Max(length, 0);

            if (s.Length > length)
            {
                return s.Substring(0, length);
            }
            else
            {
                return s;
            }
        }
        /// <summary>
        /// keeps characters from right
        /// </summary>
        /// <param name="s"></param>
        /// <param name="length"></param>
        /// <returns></returns>
        public static string Right(this string s, int length)
        {
            length = Math.Max(length, 0);

            if (s.Length > length)
            {
                // "abcdef".Right(2) is "ef"; a length at or above the string's length returns the
                // whole string.
                return s.Substring(s.Length - length, length);
            }
            else
            {
                return s;
            }
        }
        /// <summary>
        /// substring from the right
        /// </summary>
        /// <param name="s"></param>
        /// <param name="length"></param>
        /// <returns></returns>
        public static string RemoveEnd(this string s, int length)
        {
            length = Math.Max(length, 0);

            if (s.Length > length)
            {
                // "abcdef".RemoveEnd(2) is "abcd"; removing the whole length or more gives "".
                return s.Remove(s.Length - length);
            }
            else
            {
                return "";
            }

        }

        /// <summary>
        /// substring from the left
        /// </summary>
        /// <param name="s"></param>
        /// <param name="length"></param>
        /// <returns></returns>
        public static string RemoveStart(this string s, int length)
        {
            length = Math.Max(length, 0);

            if (s.Length > length)
            {
                // "abcdef".RemoveStart(2) is "cdef"; removing the whole length or more gives "".
                return s.Substring(length);
            }
            else
            {
                return "";
            }
        }



    }
}
