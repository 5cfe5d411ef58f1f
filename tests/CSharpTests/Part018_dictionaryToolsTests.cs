/*
 * Runs the dictionary and XData commands through AcadTools.Run and checks the command-line text,
 * the entity dump lines and, in two tests, the active drawing's database or view directly. Entity
 * tests first draw a callout with AcadTools.Script and pick it at 5,5. The file tests take their
 * data from Payload. The commands that display a file run through RunWithOpener, which puts a
 * recording xdg-open script ahead of the real one on PATH, so the test learns which file would
 * have been shown.
 */
using System;
using System.IO;
using System.Linq;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 018 dictionaryTools: xrecords in the named objects dictionary, XData and extension
    /// dictionaries on a picked entity, parent/child links.
    /// </summary>
    public class Part018_dictionaryToolsTests
    {
        [Fact]
        public void StringXrecordIsSetListedAndReadBack()
        {
            // The answer after setXrecordStringTest is the string stored, and listDictionaries
            // then shows the test entry right after ACAD_VISUALSTYLE.
            string output = AcadTools.Run("setXrecordStringTest", "hello there", "getXrecordStringTest", "listDictionaries");

            Assert.Contains("Command: getXrecordStringTest\nhello there", output);
            Assert.Contains("ACAD_VISUALSTYLE\ntest\n", output);
        }

        [Fact]
        public void IntegerXrecordIsSetAndReadBack()
        {
            string output = AcadTools.Run("setXrecordIntegerTest", "42", "getXrecordIntegerTest");

            Assert.Contains("Command: getXrecordIntegerTest\n42", output);
            Assert.Contains("test=(90 42)", output);
        }

        [Fact]
        public void IntegerXrecordAbove32767IsStoredAndReadBack()
        {
            // 40000 is above 32767, the largest 16-bit signed value, so reading it back unchanged
            // shows it was not squeezed into 16 bits.
            string output = AcadTools.Run("setXrecordIntegerTest", "40000", "getXrecordIntegerTest");
            Assert.Contains("Command: getXrecordIntegerTest\n40000", output);

            // the library's setter, on the drawing the run left open
            dictionaryTools.Methods.setDrawingXrecordInteger("big", 70000);
            // The setter writes to the document the run left active, so the check reads that same
            // document's named objects dictionary.
            var db = Application.DocumentManager.MdiActiveDocument.Database;
            using (var tr = db.TransactionManager.StartTransaction())
            {
                var nod = (Autodesk.AutoCAD.DatabaseServices.DBDictionary)tr.GetObject(db.NamedObjectsDictionaryId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
                Assert.True(nod.Contains("big"));
                // The xrecord's first typed value must come back as the same int, 70000.
                Assert.Equal(70000, ((Autodesk.AutoCAD.DatabaseServices.Xrecord)tr.GetObject(nod.GetAt("big"), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)).Data.AsArray()[0].Value);
            }
        }

        [Fact]
        public void XDataIsAddedAppendedAndPrinted()
        {
            string output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, new[] { "AddSelXData", "5,5", "GetSelXData", "5,5", "AppendSelXData", "5,5", "GetSelAllXData", "5,5" }));

            // Cuts the text from the GetSelXData command up to the AppendSelXData command, so the
            // checks see only what was printed before the append.
            string first = output.Substring(output.IndexOf("Command: GetSelXData"), output.IndexOf("Command: AppendSelXData") - output.IndexOf("Command: GetSelXData"));
            Assert.Contains("\n1001: AppName\n1000: Text\n1003: Roads\n", first);
            Assert.Contains("\n1040: 3.14159265358979\n", first);
            // Text2 comes only from the append, so it must be absent here.
            Assert.DoesNotContain("Text2", first);
            // After the append, the full listing shows the largest int value followed by the Text2
            // string.
            Assert.Contains("1071: 2147483647\n1000: Text2", output.Substring(output.IndexOf("Command: GetSelAllXData")));
            // The entity dump of the insert carries the stored values too, not only the printed
            // listing.
            Assert.Contains("(1000 Text)(1003 Roads)", AcadTools.Entities(output).Single(l => l.StartsWith("INSERT")));
        }

        [Fact]
        public void ExtensionDictionaryOfTheEntityIsAddedAndPrinted()
        {
            string output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, new[] { "AddDictionaryToSel", "5,5", "GetExtDictionarySel", "5,5" }));

            Assert.Contains("\nAU2009_Store\n  AU2009_XRecord\n    1: cool\n    1: cool2", output);
            // Single() also requires the drawing to hold exactly one entity, the callout.
            Assert.Contains("extdict=AU2009_Store", AcadTools.Entities(output).Single());
        }

        [Fact]
        public void ExtensionDictionaryOfTheNamedObjectsDictionaryIsAddedAndPrinted()
        {
            string output = AcadTools.Run("AddExtDictionaryToNOD", "GetExtDictionaryNOD");

            Assert.Contains("\nAU2009_Store\n  1: testing5", output);
        }

        [Fact]
        public void ChildIsLinkedToItsParentAndShownByZoomingToIt()
        {
            // The callout at 5,5 is picked as parent and the marker at 20,20 as child, and
            // ShowChildOfSelected then zooms to the child.
            string output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, AcadTools.Marker, new[] { "LinkParentChild", "5,5", "20,20", "ShowChildOfSelected", "5,5" }));

            // Takes the second space-separated token of the polyline's dump line and drops its
            // first character, giving the value the parent's XData must hold.
            string child = AcadTools.Entities(output).Single(l => l.StartsWith("LWPOLYLINE")).Split(' ')[1].Substring(1);
            Assert.Contains("(1001 child)(1005 " + child + ")", AcadTools.Entities(output).Single(l => l.StartsWith("INSERT")));
            var view = Application.DocumentManager.MdiActiveDocument.Editor.GetCurrentView();
            // A view centred on 20,20 shows that the zoom went to the marker, the child.
            Assert.Equal(20, view.CenterPoint.X, 6);
            Assert.Equal(20, view.CenterPoint.Y, 6);
        }

        /// <summary>A file of 300 bytes (three chunks of 127 at most) in a folder of its own; returns its path.</summary>
        static string Payload(string folder)
        {
            Directory.CreateDirectory(folder);
            string file = Path.Combine(folder, "p018-" + Guid.NewGuid().ToString("N") + ".bin");
            // (byte)i wraps, so the bytes run 0 to 255 and then 0 to 43, and 300 bytes split as
            // 127 + 127 + 46.
            File.WriteAllBytes(file, Enumerable.Range(0, 300).Select(i => (byte)i).ToArray());
            return file;
        }

        [Fact]
        public void FileIsAddedToTheSelectedEntityAndSavedBackOut()
        {
            string folder = Path.Combine(Path.GetTempPath(), "p018-" + Guid.NewGuid().ToString("N")), file = Payload(folder), saved = Path.Combine(folder, "out");
            // The save command is given a folder, so that folder must exist before the run.
            Directory.CreateDirectory(saved);

            string output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, new[] { "AddFileToSelected", "file:" + file, "5,5", "SaveFileFromSelected", "5,5", "file:" + saved }));

            // Single() fails if the add left anything besides the callout, and the opening brace
            // must follow the stored file name.
            Assert.Contains("(1001 file)(1000 " + Path.GetFileName(file) + ")(1002 {)", AcadTools.Entities(output).Single());
            // The saved copy keeps the original file name and must match the original byte for
            // byte, so a lost or reordered chunk fails.
            Assert.Equal(File.ReadAllBytes(file), File.ReadAllBytes(Path.Combine(saved, Path.GetFileName(file))));
        }

        [Fact]
        public void FileThatAnotherProgramHasOpenIsAddedToTheSelectedEntity()
        {
            string folder = Path.Combine(Path.GetTempPath(), "p018-" + Guid.NewGuid().ToString("N")), file = Payload(folder);

            string output;
            // This stream holds write access and lets others only read, so the command's open must
            // ask for read access alone and share write access, or it fails while the stream is
            // held.
            using (new FileStream(file, FileMode.Open, FileAccess.ReadWrite, FileShare.Read))
                output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, new[] { "AddFileToSelected", "file:" + file, "5,5" }));

            Assert.Contains("(1001 file)(1000 " + Path.GetFileName(file) + ")(1002 {)", AcadTools.Entities(output).Single());
        }

        /// <summary>Runs the script with a recording xdg-open first on PATH; gives the output and the path handed to the opener.</summary>
        static (string output, string opened) RunWithOpener(string folder, string[] script)
        {
            string opened = Path.Combine(folder, "opened"), path = Environment.GetEnvironmentVariable("PATH");
            // The script writes its arguments to a temporary file and then renames it, so the
            // waiting loop never sees a half-written result file.
            File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh\nprintf %s \"$*\" > \"$0.tmp\" && mv \"$0.tmp\" '" + opened + "'\n");
            // The script must be executable before the run, hence the wait for chmod.
            System.Diagnostics.Process.Start("chmod", "+x \"" + Path.Combine(folder, "xdg-open") + "\"").WaitForExit();
            // With the folder first on PATH, any xdg-open launch resolves to the recording script.
            Environment.SetEnvironmentVariable("PATH", folder + ":" + path);
            try
            {
                string output = AcadTools.Run(script);
                // The opener may run after the command returns, so the test polls for up to 20
                // seconds and reports the run's output if no file appears.
                Assert.True(System.Threading.SpinWait.SpinUntil(() => File.Exists(opened), 20000), output);
                return (output, File.ReadAllText(opened));
            }
            finally { Environment.SetEnvironmentVariable("PATH", path); }
        }

        [Fact]
        public void FileOfTheSelectedEntityIsShownFromTheTempFolderWithXdgOpen()
        {
            string folder = Path.Combine(Path.GetTempPath(), "p018-" + Guid.NewGuid().ToString("N")), file = Payload(folder);

            var (output, opened) = RunWithOpener(folder, AcadTools.Script(AcadTools.Callout, new[] { "AddFileToSelected", "file:" + file, "5,5", "ShowFileFromSelected", "5,5" }));

            Assert.DoesNotContain("; error", output);
            // The shown file is written to the system temp folder under its original name and must
            // hold the same bytes.
            Assert.Equal(Path.Combine(Path.GetTempPath(), Path.GetFileName(file)), opened);
            Assert.Equal(File.ReadAllBytes(file), File.ReadAllBytes(opened));
        }

        [Fact]
        public void BinaryFileInTheExtensionDictionaryIsShownFromTheTempFolder()
        {
            string folder = Path.Combine(Path.GetTempPath(), "p018-" + Guid.NewGuid().ToString("N")), file = Payload(folder);

            var (output, opened) = RunWithOpener(folder, AcadTools.Script(AcadTools.Callout, new[] { "AddExtDictionaryBinaryToSel", "file:" + file, "5,5", "ShowExtDictionaryFileSel", "5,5" }));

            // This command stores the file in the entity's extension dictionary, which the dump
            // shows as the extdict entry.
            Assert.Contains("extdict=file", AcadTools.Entities(output).Single());
            Assert.Equal(File.ReadAllBytes(file), File.ReadAllBytes(opened));
        }
    }
}
