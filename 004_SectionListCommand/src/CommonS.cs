/*
 * Writes SetIndex into one slot of the array in place. It picks the first -1 slot; failing that,
 * the first slot holding the smallest positive value; failing that, slot 3. An array shorter than
 * four elements then throws IndexOutOfRangeException.
 */
using System;
using System.Linq;
using System.Security.Cryptography;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;


namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// 主筋2 が、片方しか入っていない場合 → もう片方に主筋2を入れる
        /// </summary>
        /// <param name="Rein2Array"></param>
        /// <param name="SetIndex"></param>

        internal static void br(int[] Rein2Array, int SetIndex = 2)
        {
            
            var tmpList = Rein2Array.ToList();

            var ind = tmpList.IndexOf(-1);

            if (ind == -1)
            {
                var tmpList2 = tmpList.Where(a => a > 0).ToList();
                if (tmpList2.Any())
                {
                    //2つ以上主筋データがあった場合
                    var min = tmpList2.Min();

                    // For example, {3,5,0,4} has no -1; its positives are 3, 5 and 4, so the
                    // minimum 3 at index 0 is overwritten with 2. On a tie, IndexOf returns the
                    // first slot.
                    ind = tmpList.IndexOf(min);
                }

                if (ind == -1)
                {
                    //それでも見つからなかった場合
                    ind = 3;
                }
            }

            if (ind != -1)
            {
                Rein2Array[ind] = SetIndex;
            }
        }
    }
}
