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
        }
    }
}
