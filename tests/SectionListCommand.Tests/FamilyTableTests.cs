/*
 * Tests Common.ReadFamilyTable on .stb files written to temp in Shift_JIS. A "Section.Key = a, b"
 * line fills the matching family setting list with its comma-separated values. '#' comment lines,
 * unknown keys, unknown sections, keys of a DrawSetting section and a key without '=' are passed
 * over without an exception. A missing file adds nothing. The settings are static and shared, so
 * each test Inits the ones it checks first.
 */
using System;
using System.IO;
using System.Text;
using SectionListCommand;
using Xunit;

namespace SectionListCommand.Tests
{
    /// <summary>The settings table (.stb) that fills the family settings the collectors read.</summary>
    [Collection("Common")]
    public class FamilyTableTests
    {
        private static string Table(string text)
        {
            string path = Path.Combine(Path.GetTempPath(), "slm_table_" + Guid.NewGuid().ToString("N") + ".stb");
            File.WriteAllText(path, text, Encoding.GetEncoding("Shift_JIS"));
            return path;
        }

        [Fact]
        public void TableFillsTheNamedListsAndSkipsCommentsAndUnknownKeys()
        {
            Common.FamilySetting_Common.Init();
            Common.FamilySetting_Gir_RC.Init();
            Common.FamilySetting_Kiso.Init();
            Common.ReadFamilyTable(Table("# FamilySetting_Common.Fugo = コメント\n" +
                "FamilySetting_Common.Fugo = 符号, 符号2\n" +
                "FamilySetting_Gir_RC.FamilyName = RC梁.rfa\n" +
                "FamilySetting_Common.Nothing = x\nFamilySetting_Nothing.Fugo = x\nDrawSetting_GGG.ListFile = x\nFamilySetting_Kiso.FamilyName\n"));
            // "符号, 符号2" gives two entries with the space after the comma dropped, and the value of
            // the commented Fugo line is not among them.
            Assert.Equal(new[] { "符号", "符号2" }, Common.FamilySetting_Common.Fugo);
            Assert.Equal(new[] { "RC梁.rfa" }, Common.FamilySetting_Gir_RC.FamilyName);
            Assert.Empty(Common.FamilySetting_Common.Kai1);
            // A key line without "=" leaves the list empty.
            Assert.Empty(Common.FamilySetting_Kiso.FamilyName);
        }

        [Fact]
        public void MissingTableAddsNothing()
        {
            Common.FamilySetting_Common.Init();
            Common.ReadFamilyTable(Path.Combine(Path.GetTempPath(), "slm_none_" + Guid.NewGuid().ToString("N") + ".stb"));
            Assert.Empty(Common.FamilySetting_Common.Fugo);
        }
    }
}
