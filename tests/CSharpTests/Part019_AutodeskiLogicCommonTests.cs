/*
 * Checks helpers from the iLogic common library in isolation: SHA-1 hashing, XML save and load
 * through XmlSerializationUtil, natural string ordering, the undo/redo snapshot stack, resource
 * lookups, and server helpers run against InventorServerStandIn. The tests share no state, and the
 * XML test writes into a fresh temporary folder.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Autodesk.iLogic.Common.InventorUtils;
using Autodesk.iLogic.Common.Utility;
using Inventor;
using Xunit;

namespace CSharpTests
{
    public class Part019_AutodeskiLogicCommonTests
    {
        /// <summary>
        /// A public type with public fields and an implicit parameterless constructor, which
        /// XmlSerializer needs in order to write and rebuild it.
        /// </summary>
        public class Saved
        {
            public string Name;
            /// <summary>
            /// Initialised so that the collection initializer Values = { 3, 1 } in the test adds to
            /// an existing list; without it that line would throw NullReferenceException.
            /// </summary>
            public List<int> Values = new List<int>();
        }

        [Fact]
        public void Sha1HashesOneAndTwoBlockInputs()
        {
            // "abc" is 3 bytes and pads into a single 64-byte block, while the 56-byte input needs
            // 56 + 1 + 8 = 65 bytes with padding and length, so it spills into a second block.
            Assert.Equal("A9993E364706816ABA3E25717850C26C9CD0D89D", SHA1HashFunction.CalculateHash("abc"));
            Assert.Equal("84983E441C3BD26EBAAE4AA1F95129E5E54670F1", SHA1HashFunction.CalculateHash("abcdbcdecdefdefgefghfghighijhijkijkljklmklmnlmnomnopnopq"));
            Assert.Null(SHA1HashFunction.ComputeHash(null));
        }

        [Fact]
        public void XmlSaveCreatesTheFolderAndLoadsBack()
        {
            string file = Path.Combine(Path.GetTempPath(), "Part019_" + Guid.NewGuid().ToString("N"), "sub", "saved.xml");
            // The sub folder does not exist yet, so the write must create it.
            XmlSerializationUtil.WriteToFile(new Saved { Name = "Sheet", Values = { 3, 1 } }, new Type[0], file);
            Saved back = XmlSerializationUtil.RestoreFromFileWithRetry<Saved>(file, new Type[0]);
            Assert.Equal("Sheet", back.Name);
            Assert.Equal(new[] { 3, 1 }, back.Values);
            // Truncated XML makes XmlSerializer throw InvalidOperationException, which reaches the
            // caller of RestoreFromFile.
            File.WriteAllText(file, "<Saved><Name>");
            Assert.Throws<InvalidOperationException>(() => XmlSerializationUtil.RestoreFromFile<Saved>(file, new Type[0]));
            Assert.Throws<FileNotFoundException>(() => XmlSerializationUtil.RestoreFromFileWithRetry<Saved>(file + ".none", new Type[0]));
        }

        [Fact]
        public void NaturalCompareOrdersNumbersByValueAndIgnoresCase()
        {
            var names = new List<string> { "file10", "File2", "file1", "file02b", "a" };
            names.Sort((a, b) => a.CompareToLogical(b));
            // Digit runs compare by value, so 2 and 02 tie and file02b sorts after File2 by its
            // extra letter, and 10 comes after 2; letters compare without regard to case.
            Assert.Equal(new[] { "a", "file1", "File2", "file02b", "file10" }, names);
            Assert.Equal(0, "Rule3".CompareToLogical("rule3"));
            // A string that is a prefix of another sorts first.
            Assert.True("x".CompareToLogical("x1") < 0);
        }

        [Fact]
        public void UndoRedoStackWalksSnapshotsAndAPushCutsTheRedoTail()
        {
            var stack = new UndoRedoSnapshotStack<string>();
            // The first push is the starting state, so there is nothing yet to undo.
            stack.Push("");
            Assert.False(stack.CanUndo);
            stack.Push("a");
            stack.Push("ab");
            Assert.Equal("a", stack.Undo());
            Assert.True(stack.CanRedo);
            Assert.Equal("ab", stack.Redo());
            // Undo goes back to "a", and pushing "ax" discards "ab" from the redo side, so undo
            // from "ax" lands on "a" again.
            stack.Undo();
            stack.Push("ax");
            Assert.False(stack.CanRedo);
            Assert.Equal("a", stack.Undo());
        }

        [Fact]
        public void ResourcesGiveLocalizedNamesAndFallBackToTheKey()
        {
            Assert.Equal("Checked By", PropertyLocalizedNames.GetLocalizedName("Checked By"));
            Assert.Equal("Summary", PropertyLocalizedNames.GetLocalizedSetName("Summary"));
            // Property names without a resource give null here, while ResourceUtilities.GetString
            // below falls back to the key itself.
            Assert.Null(PropertyLocalizedNames.GetLocalizedName("No Such Property"));
            var strings = new ResourceUtilities("Autodesk.iLogic.Common.Resources.Strings", typeof(ResourceUtilities).Assembly);
            Assert.Equal("iLogic", strings.GetString("iLogic"));
            Assert.Equal("Missing_Key", strings.GetString("Missing_Key"));
        }

        [Fact]
        public void ServerHelpersReadTheVersionPropertySetsAndRestoreSilentOperation()
        {
            var server = new InventorServerStandIn(AppDomain.CurrentDomain.BaseDirectory, "en-US");
            Assert.Equal("2026", VersionYear.GetVersionYear(server));
            // Only the part before the dot is kept.
            Assert.Equal("2010", VersionYear.GetYear("2010.2"));

            Document doc = server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            Assert.Equal("Design Tracking Properties", iProperties.FindPropertySet(doc, "Design Tracking Properties").Name);
            Assert.Null(iProperties.FindPropertySet(doc, "Nothing"));

            // Each scope sets SilentOperation (true unless told otherwise) and on dispose puts
            // back the value it found, so nested scopes unwind as true, false, true and then the
            // original false.
            using (new SetSilentOperation(server))
            {
                Assert.True(server.SilentOperation);
                using (new SetSilentOperation(server, false))
                    Assert.False(server.SilentOperation);
                Assert.True(server.SilentOperation);
            }
            Assert.False(server.SilentOperation);
        }
    }
}
