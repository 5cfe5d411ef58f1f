/*
 * Drives blockTools commands through AcadTools.Run, which is given command names followed by the
 * answers to their prompts and returns the command-line text. Each test then checks that text, the
 * entity lines from AcadTools.Entities, or the database the run left open. Tests that need a drawn
 * callout first build it with AcadTools.Script(AcadTools.Callout, ...).
 */
using System;
using System.IO;
using System.Linq;
using Autodesk.AutoCAD.DatabaseServices;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 015 blockTools: its commands and the block helpers.
    /// </summary>
    public class Part015_blockToolsTests
    {
        [Fact]
        public void MakeSymbolsBlocksDefinesTheCalloutsWithTheirTextStyle()
        {
            string output = AcadTools.Run("testMakeSymbolsBlocks", "listAllBlockNames");

            // The names must appear in exactly this order, one per line, so a missing block or a
            // change in listing order fails the match.
            Assert.Contains("\n*Model_Space\n*Paper_Space\ncallout\ncalloutArrow\ndetailCutArrow\n", output);
            Assert.Contains("BLOCK callout (4 entities)", output);
            // The transaction only reads and is disposed without a commit.
            using (var tr = AcadTools.Db.TransactionManager.StartTransaction())
            {
                var styles = (TextStyleTable)tr.GetObject(AcadTools.Db.TextStyleTableId, OpenMode.ForRead);
                Assert.Equal("Simplex.shx", ((TextStyleTableRecord)tr.GetObject(styles["Simplex"], OpenMode.ForRead)).FileName);
            }
        }

        [Fact]
        public void LayoutIsFoundAndLayoutNamesAreListed()
        {
            string output = AcadTools.Run("testGetLayout", "testGetLayoutNames");

            Assert.Contains("*Model_Space ObjectId is found.", output);
            Assert.Contains("\n0\tModel\n1\tLayout1", output);
        }

        [Fact]
        public void MakeDetailCutPlacesACalloutAtEachPickedPoint()
        {
            // Each picked point places one callout, and the ^C answer cancels the next prompt to
            // end the command.
            string output = AcadTools.Run("makeDetailCut", "30,30", "40,10", "^C");

            var inserts = AcadTools.Entities(output).Where(l => l.StartsWith("INSERT")).ToArray();
            Assert.Equal(2, inserts.Length);
            // Inserts come out in the order the points were picked, at z = 0.
            Assert.Contains("block=callout at=(30,30,0)", inserts[0]);
            Assert.Contains("block=callout at=(40,10,0)", inserts[1]);
        }

        [Fact]
        public void SelectAllInsertsReadsTheTypeAttributePaths()
        {
            string output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, new[] { "testSelectAllInserts" }));

            Assert.DoesNotContain("; error", output);
            Assert.Empty(blockTools.Methods.getTypeAttributePaths());
        }

        [Fact]
        public void WblockAllBlocksWritesEachInsertedBlockToItsOwnDrawing()
        {
            // A fresh folder per run keeps the written drawings apart from those of other runs.
            string folder = Path.Combine(Path.GetTempPath(), "wblock-" + Guid.NewGuid().ToString("N"));
            // the command makes its fixed output folder, which does not exist yet
            string dwgs = Path.Combine(folder, "C:", "Users", "cadUser", "Documents", "My Dwgs");
            try
            {
                // On a Unix file system Path.Combine takes "C:" as an ordinary folder name, so the
                // expected output folder lies inside the run folder and the finally block deletes
                // it with the rest.
                AcadTools.RunInFolder(folder, AcadTools.Script(AcadTools.Callout, new[] { "wblockAllBlocks" }));

                Assert.Equal(new[] { "callout.dwg" }, Directory.GetFiles(dwgs).Select(Path.GetFileName).ToArray());
                // An empty database with no document, filled from the written file, so the check
                // sees only what the wblock wrote.
                var db = new Database(false, true);
                db.ReadDwgFile(Path.Combine(dwgs, "callout.dwg"), FileShare.Read, true, null);
                Assert.Contains("callout", blockTools.Methods.allBlocks(true, true, db));
            }
            finally
            {
                Directory.Delete(folder, true);
            }
        }

        [Fact]
        public void RenamedBlockKeepsItsDefinitionUnderTheNewName()
        {
            AcadTools.Run("testMakeSymbolsBlocks");

            // Renames in the active drawing, and afterwards the old name must no longer resolve.
            blockTools.Methods.renameBlockTableRecord("callout", "bubble", null);

            Assert.True(blockTools.Methods.existBlock("bubble"));
            Assert.False(blockTools.Methods.existBlock("callout"));
        }
    }
}
