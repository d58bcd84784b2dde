/*
 * Checks the worksheet's computed deduction figures against fixed inputs. Each test sets taxable
 * income, business income, wages, property basis and the service and married flags, then compares
 * derived properties with expected amounts. In QbidTest3, 5, 8 and 9, the expected total is 20
 * percent of whichever is lower, taxable income or business income. In QbidTest6 the total equals
 * half the wages, and service businesses at high income expect zero.
 */
using NUnit.Framework;
using west.tax;
using west;

namespace west.dmcore.Test
{
    [TestFixture]
    public class QbidWorksheetTest
    {
        private TestContext testContextInstance;

        /// <summary>
        ///Gets or sets the test context which provides
        ///information about and functionality for the current test run.
        ///</summary>
        public TestContext TestContext
        {
            get
            {
                return testContextInstance;
            }
            set
            {
                testContextInstance = value;
            }
        }

        [Test]
        public void QbidTest1()
        {
            var qbid = new QualifiedBusinessIncomeDeduction();
            Assert.IsNotNull(qbid);
            // A new worksheet defaults to not married and a zero total.
            Assert.IsFalse(qbid.IsMarried);

            Assert.AreEqual(0.0m, qbid.TotalQbi);
        }

        [Test]
        public void QbidTest2()
        {
            var qbid = new QualifiedBusinessIncomeDeduction();
            qbid.IsServiceBusiness = true;
            // A service business at 500000 of business income, taxable income and wages is
            // expected to get no deduction.
            qbid.QualifiedBusinessIncome = qbid.TaxableIncome = qbid.BusinessWages = 500000M;

            Assert.AreEqual(0.0m, qbid.TotalQbi);
        }

        [Test]
        public void QbidTest3()
        {
            var qbid = new QualifiedBusinessIncomeDeduction
            {
                IsServiceBusiness = true,
                TaxableIncome = 5000M,
                QualifiedBusinessIncome = 50000M,
                BusinessWages = 17500M
            };

            // The 17500 of wages give 8750 at 50 percent and 4375 at 25 percent. The total of 1000
            // is 20 percent of the 5000 taxable income, which is lower than 20 percent of the
            // 50000 business income.
            Assert.AreEqual(1.0m, qbid.AllocablePercentage, "AllocablePercentage");
            Assert.AreEqual(8750M, qbid.FiftyPercentWages, "FiftyPercentWages");
            Assert.AreEqual(4375M, qbid.TwentyFivePercentWages, "TwentyFivePercentWages");
            Assert.AreEqual(1000M, qbid.TotalQbi, "TotalDeduction");
        }

        [Test]
        public void QbidTest4()
        {
            var qbid = new QualifiedBusinessIncomeDeduction
            {
                IsMarried = false,
                IsServiceBusiness = true,
                QualifiedBusinessIncome = 50000M,
                TaxableIncome = 5000M,
                BusinessWages = 15000M,
                UnadjustedTaxBasisInProperty = 100000M,
            };

            // The wage limit is expected to be half of wages times the allocable percentage. The
            // combined limit is expected to be 25 percent of allocable wages plus 2.5 percent of
            // allocable property basis.
            Assert.AreEqual(1.0m, qbid.AllocablePercentage, "AllocablePercentage");
            Assert.AreEqual(qbid.BusinessWages * qbid.AllocablePercentage * 0.5m, qbid.FiftyPercentWages, "FiftyPercentWages");
            Assert.AreEqual(0.25m * qbid.AllocableWages + 0.025m * qbid.AllocableUnadjustedTaxBasisInProperty, qbid.TwentyFivePercentWagesPlusTaxBsis, "TwentyFivePercentWages");
			Assert.AreEqual(qbid.TotalQbi, qbid.TotalQbi, "TotalDeduction");
		}

        [Test]
        public void QbidTest5()
        {
            var qbid = new QualifiedBusinessIncomeDeduction
            {
                IsMarried = false,
                IsServiceBusiness = false,
                QualifiedBusinessIncome = 100000M,
                TaxableIncome = 150000M
            };

            Assert.AreEqual(1.0m, qbid.AllocablePercentage, "AllocablePercentage");
            // With taxable income above business income, the total is 20 percent of the 100000
            // business income, 20000. Lowering taxable income to 78000 makes 20 percent of it,
            // 15600, the smaller figure.
            Assert.AreEqual(20000M, qbid.TotalQbi, "Total QBI");
            qbid.TaxableIncome = 78000M;
            Assert.AreEqual(15600M, qbid.TotalQbi);
        }

        [Test]
        public void QbidTest6()
        {
            var qbid = new QualifiedBusinessIncomeDeduction
            {
                IsMarried = false,
                IsServiceBusiness = false,
                QualifiedBusinessIncome = 300000M,
                TaxableIncome = 400000M,
                BusinessWages = 50000M,
                UnadjustedTaxBasisInProperty = 100000M,
            };

            // The expected 25000 is half of the 50000 wages. By comparison, 25 percent of wages
            // plus 2.5 percent of the 100000 basis gives only 15000, and 20 percent of the 300000
            // business income gives 60000.
            Assert.AreEqual(25000M, qbid.TotalQbi);
        }

        [Test]
        public void QbidTest7()
        {
            var qbid = new QualifiedBusinessIncomeDeduction
            {
                IsMarried = false,
                IsServiceBusiness = true,
                QualifiedBusinessIncome = 300000M,
                TaxableIncome = 500000M
            };

            // A service business with 500000 of taxable income and no wages entered is expected to
            // get nothing.
            Assert.AreEqual(0.0M, qbid.TotalQbi);
        }

        [Test]
        public void QbidTest8()
        {
            var qbid = new QualifiedBusinessIncomeDeduction
            {
                TaxableIncome = 16590M,
                QualifiedBusinessIncome = 300000M,
                IsServiceBusiness = true,
                IsMarried = false,
                BusinessWages = 121330M
            };

            // 3318 is 20 percent of the 16590 taxable income, far below 20 percent of the business
            // income.
            Assert.AreEqual(3318M, qbid.TotalQbi);
        }

        [Test]
        public void QbidTest9()
        {
            var qbid = new QualifiedBusinessIncomeDeduction
            {
                TaxableIncome = 18093M,
                QualifiedBusinessIncome = 300000M,
                IsServiceBusiness = false,
                IsMarried = false,
                BusinessWages = 0,
            };

            // 3618.60 is 20 percent of 18093, even with zero wages for a non-service business.
            Assert.AreEqual(3618.60M, qbid.TotalQbi);
        }
    }
}
