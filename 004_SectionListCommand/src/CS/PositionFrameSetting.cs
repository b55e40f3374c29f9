/*
 * Holds a set of label strings plus a GridNameSettingType switch. The labels are grouped into six
 * small structs keyed by All, Left/Center/Right, Right/Other, Left/Other, Edge/Center and
 * Root/Tip, with a separate GridEnd string. The constructor fills Japanese defaults through the
 * SetName_ methods. Each of those methods builds a whole struct and assigns it to its property.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using System.Windows.Forms;
using static System.Net.Mime.MediaTypeNames;

namespace SectionListCommand.CS
{
    public class PositionFrameSetting
    {
        public enum PositionFrameSettingType
        {
            UseCustomName,
            UseGridName
        }

        public PositionFrameSettingType GridNameSettingType { get; set; }

        /// <summary>
        /// Each Name_ struct is a value type exposed through an auto-property. Assigning a single
        /// field through the property does not compile, because the getter returns a copy, so use
        /// the matching SetName_ method.
        /// </summary>
        public struct Name_All
        {
            public string All;
        }

        public struct Name_LeftCenterRight
        {
            public string Left;
            public string Center;
            public string Right;
        }

        public struct Name_RightOther
        {
            public string Right;
            public string Other;
        }

        public struct Name_LeftOther
        {
            public string Left;
            public string Other;
        }

        public struct Name_EdgeCenter
        {
            public string Edge;
            public string Center;
        }

        public struct Name_RootTip
        {
            public string Root;
            public string Tip;
        }

        public Name_All All { get; set; }

        public Name_LeftCenterRight LeftCenterRight { get; set; }

        public Name_RightOther RightOther { get; set; }

        public Name_LeftOther LeftOther { get; set; }

        public Name_EdgeCenter EdgeCenter { get; set; }

        public Name_RootTip RootTip { get; set; }

        public string GridEnd { get; set; }

        /// <summary>
        /// The English branch below replaces the Japanese defaults one slot at a time. For example,
        /// 左端 becomes left and 元端 becomes root.
        /// </summary>
        public PositionFrameSetting()
        {
            GridNameSettingType = PositionFrameSettingType.UseCustomName;

            SetName_All("全断面");

            SetName_LeftCenterRight("左端", "中央", "右端");

            SetName_RightOther("左端・中央", "右端");

            SetName_LeftOther("中央・右端", "左端");

            SetName_EdgeCenter("端部", "中央");

            SetName_RootTip("元端", "先端");

            // GridEnd is set only here and neither language branch changes it.
            GridEnd = "通端";

            // language is a local fixed at 0, so the defaults stand. A value of 1 would load
            // English labels, and 2 would keep the Japanese ones but select UseGridName.
            int language = 0;

            if (language == 1)
            {
                GridNameSettingType = PositionFrameSettingType.UseCustomName;

                SetName_All("all");

                SetName_LeftCenterRight("left", "center", "right");

                SetName_RightOther("other", "right");

                SetName_LeftOther("other", "left");

                SetName_EdgeCenter("edge", "center");

                SetName_RootTip("root", "tip");
            }
            else if (language == 2)
            {
                GridNameSettingType = PositionFrameSettingType.UseGridName;
            }
        }

        public void SetName_All(string all)
        {
            Name_All name = new Name_All
            {
                All = all
            };
            All = name;
        }

        public void SetName_LeftCenterRight(string left, string center, string right)
        {
            Name_LeftCenterRight name = new Name_LeftCenterRight
            {
                Left = left,
                Center = center,
                Right = right
            };
            LeftCenterRight = name;
        }

        /// <summary>
        /// Parameters come in the order (other, right). The constructor passes 左端・中央 as Other and
        /// 右端 as Right.
        /// </summary>
        public void SetName_RightOther(string other, string right)
        {
            Name_RightOther name = new Name_RightOther
            {
                Other = other,
                Right = right
            };
            RightOther = name;
        }

        /// <summary>
        /// Takes Other first, then Left, like SetName_RightOther.
        /// </summary>
        public void SetName_LeftOther(string other, string left)
        {
            Name_LeftOther name = new Name_LeftOther
            {
                Other = other,
                Left = left
            };
            LeftOther = name;
        }

        public void SetName_EdgeCenter(string edge, string center)
        {
            Name_EdgeCenter name = new Name_EdgeCenter
            {
                Edge = edge,
                Center = center
            };
            EdgeCenter = name;
        }

        public void SetName_RootTip(string root,string tip)
        {
            Name_RootTip name = new Name_RootTip
            {
                Root = root,
                Tip = tip
            };
            RootTip = name;
        }

        public static void GetGridName(ref Common.Infostruct gir)
        {
        }
    }
}
