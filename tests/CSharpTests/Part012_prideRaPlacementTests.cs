using System;
using System.IO;
using System.Linq;
using Xunit;
using static CSharpTests.Part012_prideRaTests;

namespace CSharpTests
{
    /// <summary>
    /// 012_prideRa's placement, typicals and editing with two parts of the sample catalog: TEK TST NSAMF1FP and
    /// SHELF (a 2D symbol and no 3D file), run in the AutoCAD stand-in's host behind the sign-in as the 012 tests do.
    /// </summary>
    public class Part012_prideRaPlacementTests : IDisposable
    {
        /// <summary>The 012 tests' catalog, blocks and folders.</summary>
        readonly Part012_prideRaTests setup = new Part012_prideRaTests();

        public void Dispose() => setup.Dispose();

        [Fact]
        public void PartsPlacedThroughOutPnKeepTheirSymbolsAndAttributes()
        {
            string output = Run(AcadTools.Script(PN("SHELF", "50,50", "0"), placed));
            Assert.Contains("at=(50,50,0)", Assert.Single(Inserts(output, "SHELF-2D"), l => l.Contains("PARTNUMB=\"SHELF\" PSEC=\"TEK\" PSMC=\"TST\"")));
            Assert.Contains("at=(10,10,0)", Assert.Single(Inserts(output, "NSAMF1FP-2D"), l => l.Contains("PARTNUMB=\"NSAMF1FP\" PSEC=\"TEK\" PSMC=\"TST\"")));
            Assert.DoesNotContain("Block already exit", output);
        }
    }
}
