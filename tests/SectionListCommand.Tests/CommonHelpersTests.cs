using System;
using System.IO;
using System.Linq;
using Autodesk.Revit.DB;
using HostStandIn;
using SectionListCommand;
using Xunit;

namespace SectionListCommand.Tests
{
    /// <summary>Common's helpers of issue 11: units, rebar and string rules, shared parameters, curves.</summary>
    [Collection("Common")]
    public class CommonHelpersTests
    {
        [Fact]
        public void UnitsConvertBothWaysAndRoundOnlyWhenAsked()
        {
            Assert.Equal(1.0, Common.mm2ft(304.8), 12);
            Assert.Equal(609.6, Common.ft2mm(2, 0), 9);
            Assert.Equal(333.333, Common.ft2mm(333.3333 / 304.8, 3));
            Assert.Equal(0.001, Common.mm2ft(0.3048, 3));
            Assert.Equal(Math.PI / 2, Common.deg2rad(90), 12);
        }

        [Fact]
        public void RebarRulesReadSizesAndKinds()
        {
            Assert.Equal(16, Common.GetRebarSize("D16"));
            Assert.Equal(0, Common.GetRebarSize(""));
            Assert.Equal(0, Common.GetRebarSize("D"));
            Assert.Equal(125, Common.GetRebarKeisu("D25", 50), 9);
            Assert.Equal("SD", Common.GetRebarInitial("SD390"));
            Assert.Equal("D", Common.GetRebarInitial(""));
            Assert.Equal(48, Common.GetMageKei("D16", "SD345"));
            Assert.Equal(76, Common.GetMageKei("D19", "SD345"));
            Assert.Equal(174, Common.GetMageKei("D29", "SD490"));
        }

        [Fact]
        public void StringRulesParseTrimAndPad()
        {
            Assert.Equal("a ,\u3000b", Common.NoSpc(" a ,\u3000b\t"));
            Assert.Equal("", Common.NoSpc(null));
            Assert.Equal(25, Common.GetIntegerFromString("SD25"));
            Assert.Equal(0, Common.GetIntegerFromString("abc"));
            Assert.Equal(12.7, Common.GetDoubleFromString("D12.7"));
            Assert.Equal(0, Common.GetDoubleFromString(null));
            Assert.Equal(" 12", Common.GetString2(12, 3));
            Assert.Equal("6.3", Common.GetString2(6.25, 3, ""));
            Assert.True(Common.IsOdd(3, false));
            Assert.False(Common.IsOdd(3, true));
        }

        [Fact]
        public void SharedParameterIsCreatedOnProjectInformationAndFoundAgain()
        {
            string file = Path.Combine(Path.GetTempPath(), "slm_share_" + Guid.NewGuid().ToString("N"), "ShareParamFile.txt");
            Document doc = ModelLoader.Parse("");
            doc.Application.SharedParametersFilename = file;

            DefinitionFile defFile = Common.getSharedParameterFile(doc.Application);
            Assert.True(File.Exists(file));
            Definition def = Common.getOrCreateSharedParameter(Common.getOrCreateSharedParameterGroup(defFile, "SLM"), SpecTypeId.String.Text, "SLM file", true);

            CategorySet cats = doc.Application.Create.NewCategorySet();
            cats.Insert(doc.Settings.Categories.get_Item(BuiltInCategory.OST_ProjectInformation));
            using (Transaction t = new Transaction(doc))
            {
                t.Start("param");
                Assert.True(doc.ParameterBindings.Insert(def, doc.Application.Create.NewInstanceBinding(cats)));
                doc.ProjectInformation.LookupParameter("SLM file").Set("a.txt");
                t.Commit();
            }
            Assert.Equal("a.txt", doc.ProjectInformation.LookupParameter("SLM file").AsString());

            DefinitionFile reopened = Common.getSharedParameterFile(doc.Application);
            DefinitionGroup group = Common.getOrCreateSharedParameterGroup(reopened, "SLM");
            Assert.Equal(((ExternalDefinition)def).GUID, ((ExternalDefinition)Common.getOrCreateSharedParameter(group, SpecTypeId.String.Text, "SLM file", true)).GUID);
            Assert.Single(group.Definitions.Cast<Definition>());
        }

        [Fact]
        public void CurvesAndArcsLandInTheDocumentWithTheirEndPoints()
        {
            Document doc = ModelLoader.Parse("");
            ViewFamilyType type = new FilteredElementCollector(doc).OfClass(typeof(ViewFamilyType)).Cast<ViewFamilyType>().First(v => v.ViewFamily == ViewFamily.Drafting);
            using (Transaction t = new Transaction(doc))
            {
                t.Start("draw");
                View view = ViewDrafting.Create(doc, type.Id);
                Curve line = doc.Create.NewDetailCurve(view, Common.CreateCurve(new XYZ(0, 0, 0), new XYZ(2, 1, 0), doc)).GeometryCurve;
                Curve arc = doc.Create.NewDetailCurve(view, Common.CreateArc(new XYZ(1, 1, 0), 2, 0, Math.PI / 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc)).GeometryCurve;
                t.Commit();

                Assert.Equal(2, line.GetEndPoint(1).X, 9);
                Assert.Equal(1, line.GetEndPoint(1).Y, 9);
                Assert.Equal(0, line.GetEndPoint(0).DistanceTo(new XYZ(0, 0, 0)), 9);
                Assert.Equal(0, arc.GetEndPoint(0).DistanceTo(new XYZ(3, 1, 0)), 9);
                Assert.Equal(0, arc.GetEndPoint(1).DistanceTo(new XYZ(1, 3, 0)), 9);
                Assert.Equal(2, new FilteredElementCollector(doc, view.Id).OfClass(typeof(CurveElement)).Count());
            }
        }
    }
}
