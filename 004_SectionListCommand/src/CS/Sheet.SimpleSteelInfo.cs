/*
 * Keeps, for a TekkotsuInfo_SimOP entry, a name that can be set only once and the two most recent
 * distinct TekkotsuType_SimOP values. StackType fills type1, type2 and count, and the getters read
 * them back, so callers should check GetCount before relying on GetType2.
 */
using Autodesk.Revit.UI;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.ExtensibleStorage;

namespace SectionListCommand.CS
{
    internal partial class Sheet
    {
        private partial class TekkotsuInfo_SimOP
        {
            internal string CFTTopKaiName
            {
                get { return cftTopKaiName_; }
                set
                {
                    // Only the first non-empty value is stored, and later assignments are ignored;
                    // assigning null or "" while it is empty leaves it empty.
                    if (cftTopKaiName_ == "" || cftTopKaiName_ == null) cftTopKaiName_ = value;
                    else
                    {
                        //既に格納されている場合は何もしない
                    }
                }
            }

            /// <summary>
            /// type1 always holds the newest type and type2 the distinct type before it; a repeat
            /// of type1 changes nothing. For example, A, A, B, A ends with count 2, type1 A and
            /// type2 B.
            /// </summary>
            internal void StackType(Common.TekkotsuType_SimOP type)
            {
                switch (count)
                {
                    case 0:
                        type1 = type;
                        count = 1;
                        break;
                    case 1:
                        if (type != type1)
                        {
                            type2 = type1;
                            type1 = type;
                            count = 2;
                        }
                        break;
                    case 2:
                    // Once two types are held, a new distinct type moves the current type1 into
                    // type2 and the previous type2 is dropped.
                    default:
                        if (type != type1)
                        {
                            type2 = type1;
                            type1 = type;
                            count = 2;
                        }
                        break;
                }
            }
            internal int GetCount()
            {
                return count;
            }
            internal Common.TekkotsuType_SimOP GetType1()
            {
                return type1;
            }
            /// <summary>
            /// This value is meaningful only when GetCount returns 2.
            /// </summary>
            internal Common.TekkotsuType_SimOP GetType2()
            {
                return type2;
            }
        }
    }
}
