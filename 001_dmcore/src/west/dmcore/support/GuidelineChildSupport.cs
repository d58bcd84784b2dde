using System;
using System.Linq;

namespace west.support
{
    /// <summary>
    /// California guideline child support, Family Code section 4055: CS = K[HN - (H%)(TN)] on
    /// monthly net disposable incomes, times the multiplier for the number of children.
    /// </summary>
    public static class GuidelineChildSupport
    {
        /// <summary>Multipliers for one to ten children, section 4055(b)(4).</summary>
        private static readonly decimal[] Multipliers = { 1M, 1.6M, 2M, 2.3M, 2.5M, 2.625M, 2.75M, 2.813M, 2.844M, 2.86M };

        /// <summary>Tops of the total net disposable income bands of the K fraction, section 4055(b)(3).</summary>
        private const decimal LowBandTop = 800M;
        private const decimal MiddleBandTop = 6666M;
        private const decimal HighBandTop = 10000M;

        /// <summary>
        /// Annual support that P1 pays P2, negative when P2 pays P1, from the partners' annual net
        /// disposable incomes and the time each has the guideline children.
        /// </summary>
        public static decimal AnnualP1ToP2(SupportCase supportCase, decimal p1Income, decimal p2Income)
        {
            var children = supportCase.PrimaryRelationship.Children;
            decimal total = (p1Income + p2Income) / 12M;
            if (children.Count == 0 || total <= 0M)
            {
                return 0M;
            }

            decimal p2Share = children.Average(c => c.CustodianIsP2 ? 100M - c.TimeWithNcp : c.TimeWithNcp) / 100M;
            bool p1IsHigh = p1Income >= p2Income;
            decimal high = Math.Max(p1Income, p2Income) / 12M;
            decimal highShare = p1IsHigh ? 1M - p2Share : p2Share;

            decimal fraction = total <= LowBandTop ? 0.20M + total / 16000M
                : total <= MiddleBandTop ? 0.25M
                : total <= HighBandTop ? 0.10M + 1000M / total
                : 0.12M + 800M / total;
            decimal k = (highShare <= 0.5M ? 1M + highShare : 2M - highShare) * fraction;
            decimal monthly = k * (high - highShare * total) * Multipliers[Math.Min(children.Count, Multipliers.Length) - 1];
            return (p1IsHigh ? monthly : -monthly) * 12M;
        }
    }
}
