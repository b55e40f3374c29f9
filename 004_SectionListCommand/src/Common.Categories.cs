/*
 * Picks per-category settings by plain string comparison against the category names in CS.Texts.
 * SetInfo points the shared static Info and DrawList_InfoInd fields at the pair for one category,
 * so code that later reads those fields works on that category. IsAutoSetHeight tells which
 * categories get automatic height. IsFirstCategory records categories already met in a list the
 * caller owns.
 */
using System.Collections.Generic;

namespace SectionListCommand {
    public partial class Common {
        #region  Function

        /// <summary>
        /// The first matching branch wins. A category with no branch, such as null or
        /// Category_SBB_Option3, leaves both fields as an earlier call left them, so callers must
        /// not assume they were reset.
        /// </summary>
        internal static void SetInfo(string category) {
            if (category == CS.Texts.Category_FGG) {
                Info = Info_FGG;
                DrawList_InfoInd = DrawList_FGG_InfoInd;
            } else if (category == CS.Texts.Category_FBB) {
                Info = Info_FBB;
                DrawList_InfoInd = DrawList_FBB_InfoInd;
            } else if (category == CS.Texts.Category_GGG) {
                Info = Info_GGG;
                DrawList_InfoInd = DrawList_GGG_InfoInd;
            } else if (category == CS.Texts.Category_BBB) {
                Info = Info_BBB;
                DrawList_InfoInd = DrawList_BBB_InfoInd;
            } else if (category == CS.Texts.Category_CCC) {
                Info = Info_CCC;
                DrawList_InfoInd = DrawList_CCC_InfoInd;
            } else if (category == CS.Texts.Category_SGG) {
                Info = Info_SGG;
                DrawList_InfoInd = DrawList_SGG_InfoInd;
            } else if (category == CS.Texts.Category_SBB) {
                Info = Info_SBB;
                DrawList_InfoInd = DrawList_SBB_InfoInd;
            } else if (category == CS.Texts.Category_SCC) {
                Info = Info_SCC;
                DrawList_InfoInd = DrawList_SCC_InfoInd;
            } else if (category == CS.Texts.Category_SLA) {
                Info = Info_SLA;
                DrawList_InfoInd = DrawList_SLA_InfoInd;
            } else if (category == CS.Texts.Category_WWW) {
                Info = Info_WWW;
                DrawList_InfoInd = DrawList_WWW_InfoInd;
            } else if (category == CS.Texts.Category_BWW) {
                Info = Info_BWW;
                DrawList_InfoInd = DrawList_BWW_InfoInd;
            } else if (category == CS.Texts.Category_SSS) {
                Info = Info_SSS;
                DrawList_InfoInd = DrawList_SSS_InfoInd;
            } else if (category == CS.Texts.Category_FF1) {
                Info = Info_FF1;
                DrawList_InfoInd = DrawList_FF1_InfoInd;
            } else if (category == CS.Texts.Category_FF2) {
                Info = Info_FF2;
                DrawList_InfoInd = DrawList_FF2_InfoInd;
            } else if (category == CS.Texts.Category_RCSS) {
                Info = Info_RCSS;
                DrawList_InfoInd = DrawList_RCSS_InfoInd;
            } else if (category == CS.Texts.Category_HECOS) {
                Info = Info_HECOS;
                DrawList_InfoInd = DrawList_HECOS_InfoInd;
            }
        }

        /// <summary>
        /// FF1 and FF2 count only while SCNPData.OptionFlag3 is set, so the answer for them can
        /// change between calls. For example, FF1 with the flag false returns false, while SCC
        /// returns true whatever the flag.
        /// </summary>
        internal static bool IsAutoSetHeight(string category) {
            if (category == CS.Texts.Category_SCC
                || category == CS.Texts.Category_SGG
                || category == CS.Texts.Category_SBB
                || category == CS.Texts.Category_SBB_Option3
                || category == CS.Texts.Category_SSS
                || category == CS.Texts.Category_SLA
                || category == CS.Texts.Category_WWW
                || category == CS.Texts.Category_BWW
                || (category == CS.Texts.Category_FF1 && SCNPData.OptionFlag3)
                || (category == CS.Texts.Category_FF2 && SCNPData.OptionFlag3)) {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Works as a seen-set that changes the caller's list. The first call for a category adds
        /// it and returns true. Each later call with the same value returns false and leaves the
        /// list as it is. A null listCategory throws on the Contains call.
        /// </summary>
        internal static bool IsFirstCategory(List<string> listCategory, string currentCategory) {
            bool finalResult = true;
            if (listCategory.Contains(currentCategory)) {
                finalResult = false;
            } else {
                listCategory.Add(currentCategory);
            }
            return finalResult;
        }

        #endregion
    }
}
