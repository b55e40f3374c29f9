using System.Linq;
using static SectionListCommand.Common;

namespace SectionListCommand.Form
{
    /// <summary>
    /// First-time setup of a section list (rows marked 未 in SheetLayoutForm): the detail-settings
    /// dialog opened as new, so OK first asks for the section information. Its controls, grid and
    /// DetailSetting are those of DetailSetteiForm2.
    /// </summary>
    public class LayoutForm2 : DetailSetteiForm2
    {
        internal LayoutForm2(DetailSettingStruct detailSetting, DrawSettingStruct drawSetting, string sheetFamilyName, SunpouType sunpoType)
            : base(detailSetting, drawSetting, sheetFamilyName, sunpoType, true, true)
        {
            // A new list starts with one row a floor (the top floor first, as the rows are checked) and one
            // column a mark of the model, in the default sizes; the grid's header menus then edit them. The text-list and frame layouts keep their
            // own grids.
            if (DetailSetting.Row.Count > 0 || DetailSetting.Column.Count > 0) return;
            CS.LayoutSheet.GetKai_Fugo(DetailSetting.Category);
            if (LayoutModeMoji1 || LayoutModeMoji2 || LayoutModeMoji3 || LayoutModeMoji4 || LayoutModeF) return;
            foreach (string kai in SplitByString(LayoutTATE, ",slmsplitstring,").Reverse())
                DetailSetting.Row.Add(new DetailRowStruct { Name1 = kai, Name2 = kai, Sunpou = sunpoType == SunpouType.mm ? drawSetting.H_Danmen : 1.0 });
            foreach (string fugo in SplitByString(LayoutYOKO, ",slmsplitstring,"))
                DetailSetting.Column.Add(new DetailColumnStruct { Name = fugo, Sunpou = sunpoType == SunpouType.mm ? drawSetting.W_Danmen : 1.0, LocationName = CS.Texts.LayoutJidou, LocationName2 = CS.Texts.LayoutJidou });
        }
    }
}
