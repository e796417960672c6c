/*
 * Checks numeric and string extension methods: significant-digit rounding, median, interpolated
 * percentile, sample standard deviation and substring helpers, including empty and out-of-range
 * inputs.
 */
using System;
using Xunit;

namespace TalviNo.Tests
{
    public class ExtensionsTests
    {
        [Fact]
        public void RoundToSignificantDigitsCountsFromFirstNonZeroDecimal()
        {
            Assert.Equal(0.00123, 0.00123456.RoundToSignificantDigits(3));
            // Digits count from the first non-zero decimal: for 123.456 that is .4, so two digits
            // give 123.46, and 42 has no decimals and stays as it is.
            Assert.Equal(123.46, 123.456.RoundToSignificantDigits(2));
            Assert.Equal(42d, 42d.RoundToSignificantDigits(1));
        }

        [Fact]
        public void MedianOfOddAndEvenCounts()
        {
            Assert.Equal(3d, new[] { 5d, 1d, 3d }.Median());
            // An even count averages the two middle sorted values, 2 and 3 giving 2.5, and empty
            // input throws.
            Assert.Equal(2.5d, new[] { 4d, 1d, 3d, 2d }.Median());
            Assert.Equal(2.5f, new[] { 4f, 1f, 3f, 2f }.Median());
            Assert.Throws<ArgumentException>(() => new double[0].Median());
        }

        [Fact]
        public void PercentileInterpolatesBetweenNeighbours()
        {
            double[] values = { 5, 3, 1, 4, 2 };
            // Sorted 1 to 5, position 0.3 × (5 - 1) = 1.2 lies between 2 and 3, giving 2.2. A
            // single value is returned for any fraction, and a fraction below 0 throws.
            Assert.Equal(2.2, values.Percentile(0.3), 10);
            Assert.Equal(1d, values.Percentile(0));
            Assert.Equal(5d, values.Percentile(1));
            Assert.Equal(7d, new[] { 7d }.Percentile(0.5));
            Assert.Throws<ArgumentException>(() => values.Percentile(-0.1));
        }

        [Fact]
        public void StdDevIsSampleStandardDeviation()
        {
            double[] values = { 2, 4, 4, 4, 5, 5, 7, 9 };
            // Deviations from the mean 5 square to a sum of 32, divided by n - 1 = 7 for the
            // sample form. A single value gives 0.
            Assert.Equal(Math.Sqrt(32d / 7), values.StdDev(), 10);
            Assert.Equal(Math.Sqrt(32d / 7), Array.ConvertAll(values, v => (float)v).StdDev(), 5);
            Assert.Equal(Math.Sqrt(32d / 7), values.StdDev(v => v), 10);
            Assert.Equal(0d, new[] { 3d }.StdDev());
        }

        [Fact]
        public void LeftRightRemoveEndRemoveStart()
        {
            Assert.Equal("abc", "abcdef".Left(3));
            Assert.Equal("ef", "abcdef".Right(2));
            Assert.Equal("abcd", "abcdef".RemoveEnd(2));
            Assert.Equal("cdef", "abcdef".RemoveStart(2));
            // Counts are clamped: Left past the length returns the whole string, a negative count
            // gives an empty string, and removing the whole length or more gives an empty string.
            Assert.Equal("abc", "abc".Left(10));
            Assert.Equal("", "abc".Left(-1));
            Assert.Equal("", "abc".RemoveEnd(3));
            Assert.Equal("", "abc".RemoveStart(5));
        }
    }
}
