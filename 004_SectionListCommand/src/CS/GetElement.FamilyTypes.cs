/*
 * Maps a Revit family name to a Common.FamilyType value by appending ".rfa" and scanning, in a
 * fixed order, the FamilyName lists held by the Common.FamilySetting_* objects. Each lookup
 * returns the first match and NoType when no list holds the name. Column lookups are split into
 * steel, square SRC and circular SRC. GetGirderFamilyType and GetBeamFamilyType chain the RC,
 * steel and SRC lookups and stop at the first hit. The methods keep no state of their own and only
 * read the Common settings, so their results depend on those lists being filled first. Two structs
 * at the end hold girder joint data and column frame data, each with an Init method that sets
 * starting values.
 */
using System;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

namespace SectionListCommand.CS
{
    partial class GetElement
    {
        #region 列タイプ判別

        /// <summary>
        /// 柱鉄骨形状タイプを取得
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetColumnFamilyType_Steel(string familyName)
        {
            // The setting lists are compared against names that include the extension, so ".rfa"
            // is appended to the bare family name first; for example "ColH" becomes "ColH.rfa". A
            // null argument becomes just ".rfa", because C# concatenation treats null as empty. A
            // name that already ends in ".rfa" becomes "name.rfa.rfa" and matches only an entry
            // spelled that way. The change is local to this call and does not affect the caller's
            // string.
            familyName += ".rfa";

            //H (y) 
            for (int i = 0; i < Common.FamilySetting_Col_S_Hy.FamilyName.Count; i++)
            {
                // Each block is a linear scan using C# string equality, which is ordinal and
                // case-sensitive, so "colh.rfa" does not match "ColH.rfa". The first list that
                // contains the name decides the result. An empty list is skipped, because its loop
                // body never runs.
                if (Common.FamilySetting_Col_S_Hy.FamilyName[i] == familyName) { return Common.FamilyType.C_S_Hy; }
            }

            //H(z)
            for (int i = 0; i < Common.FamilySetting_Col_S_Hz.FamilyName.Count; i++)
            {
                // Reached only when the H (y) list has no match, so a name registered for both H
                // orientations always resolves to C_S_Hy.
                if (Common.FamilySetting_Col_S_Hz.FamilyName[i] == familyName) { return Common.FamilyType.C_S_Hz; }
            }

            //BOX
            for (int i = 0; i < Common.FamilySetting_Col_S_BX.FamilyName.Count; i++)
            {
                // The plain box list is searched before the BXS list further down. Moving blocks
                // changes which enum value a name shared between lists resolves to.
                if (Common.FamilySetting_Col_S_BX.FamilyName[i] == familyName) { return Common.FamilyType.C_S_BX; }
            }

            //P
            for (int i = 0; i < Common.FamilySetting_Col_S_P.FamilyName.Count; i++)
            {
                // Pipe is the last of the four basic shapes; the combined and CFT variants below
                // are tried only when Hy, Hz, BX and P all miss.
                if (Common.FamilySetting_Col_S_P.FamilyName[i] == familyName) { return Common.FamilyType.C_S_P; }
            }

            //ボックス・スキンプレート 
            for (int i = 0; i < Common.FamilySetting_Col_S_BXS.FamilyName.Count; i++)
            {
                // Returns C_S_BXS only for names found in its own setting list. It does not fall
                // back to the plain box value.
                if (Common.FamilySetting_Col_S_BXS.FamilyName[i] == familyName) { return Common.FamilyType.C_S_BXS; }
            }

            //パイプ・スキンプレート 
            for (int i = 0; i < Common.FamilySetting_Col_S_PS.FamilyName.Count; i++)
            {
                // As with BXS, the PS list sits after the plain pipe list, so a name present in
                // both lists resolves to C_S_P.
                if (Common.FamilySetting_Col_S_PS.FamilyName[i] == familyName) { return Common.FamilyType.C_S_PS; }
            }

            //CFT　補剛型H 
            for (int i = 0; i < Common.FamilySetting_Col_S_HH.FamilyName.Count; i++)
            {
                // The blocks from here on cover the CFT variants in this order: HH, then HT1 to
                // HT6, then T1H to T6H. Each variant has its own setting list and its own enum
                // value.
                if (Common.FamilySetting_Col_S_HH.FamilyName[i] == familyName) { return Common.FamilyType.C_S_HH; }
            }

            //CFT　ダイアフラム（大梁重ね）_弱軸有無 
            for (int i = 0; i < Common.FamilySetting_Col_S_HT1.FamilyName.Count; i++)
            {
                // HT1 to HT6 are matched one list at a time. There is no numeric parsing of the
                // suffix; the digit matters only through which list is consulted.
                if (Common.FamilySetting_Col_S_HT1.FamilyName[i] == familyName) { return Common.FamilyType.C_S_HT1; }
            }

            //CFT　ダイアフラム（大梁無し）_弱軸有無 
            for (int i = 0; i < Common.FamilySetting_Col_S_HT2.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_S_HT2.FamilyName[i] == familyName) { return Common.FamilyType.C_S_HT2; }
            }

            //CFT　外ダイアキャップ（大梁重ね）_弱軸有無 
            for (int i = 0; i < Common.FamilySetting_Col_S_HT3.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_S_HT3.FamilyName[i] == familyName) { return Common.FamilyType.C_S_HT3; }
            }

            //CFT　外ダイアキャップ（大梁無し）_弱軸 
            for (int i = 0; i < Common.FamilySetting_Col_S_HT4.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_S_HT4.FamilyName[i] == familyName) { return Common.FamilyType.C_S_HT4; }
            }

            //CFT　スリーブ
            for (int i = 0; i < Common.FamilySetting_Col_S_HT5.FamilyName.Count; i++)
            {
                // HT5 and HT6 are separate lists, so a sleeve family belongs to exactly one of
                // them unless it has been registered in both, in which case HT5 wins.
                if (Common.FamilySetting_Col_S_HT5.FamilyName[i] == familyName) { return Common.FamilyType.C_S_HT5; }
            }

            //CFT　スリーブ（ダイアフラム）
            for (int i = 0; i < Common.FamilySetting_Col_S_HT6.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_S_HT6.FamilyName[i] == familyName) { return Common.FamilyType.C_S_HT6; }
            }

            //CFT　ダイアフラム（大梁重ね）_弱軸有無（プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_S_T1H.FamilyName.Count; i++)
            {
                // The T1H to T6H lists are parallel to HT1 to HT6 but map to distinct enum values.
                // Adding another variant means adding both a setting list and a block here, placed
                // where its priority is wanted.
                if (Common.FamilySetting_Col_S_T1H.FamilyName[i] == familyName) { return Common.FamilyType.C_S_T1H; }
            }

            //CFT　ダイアフラム（大梁無し）_弱軸有無 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_S_T2H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_S_T2H.FamilyName[i] == familyName) { return Common.FamilyType.C_S_T2H; }
            }

            //CFT　外ダイアキャップ（大梁重ね）_弱軸有無 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_S_T3H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_S_T3H.FamilyName[i] == familyName) { return Common.FamilyType.C_S_T3H; }
            }

            //CFT　外ダイアキャップ（大梁無し）_弱軸 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_S_T4H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_S_T4H.FamilyName[i] == familyName) { return Common.FamilyType.C_S_T4H; }
            }

            //CFT　スリーブ （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_S_T5H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_S_T5H.FamilyName[i] == familyName) { return Common.FamilyType.C_S_T5H; }
            }

            //CFT　スリーブ（ダイアフラム） （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_S_T6H.FamilyName.Count; i++)
            {
                // This is the final steel column list; a miss here falls through to NoType.
                if (Common.FamilySetting_Col_S_T6H.FamilyName[i] == familyName) { return Common.FamilyType.C_S_T6H; }
            }


            // NoType is the not-found signal. It is returned when no steel column list holds the
            // suffixed name, including when every list is empty.
            return Common.FamilyType.NoType;
        }

        /// <summary>
        /// 柱SRC形状タイプを取得_角形
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetColumnFamilyType_SRC_Rectangle(string familyName)
        {
            // This uses the same suffixing and first-match scan as the steel column lookup, but
            // over the square SRC setting lists. A name registered only for steel columns
            // therefore returns NoType here.
            familyName += ".rfa";

            //H (y) 
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_Hy.FamilyName.Count; i++)
            {
                // The order is Hy, Hz, BX, P, HH, HT1 to HT6, then T1H to T6H, the same as in the
                // steel column method. A name duplicated across lists resolves to the earliest of
                // them.
                if (Common.FamilySetting_Col_SRC_Square_Hy.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_Hy; }
            }

            //H(z)
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_Hz.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_Hz.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_Hz; }
            }

            //BOX
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_BX.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_BX.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_BX; }
            }

            //P
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_P.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_P.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_P; }
            }


            //補剛型H
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_HH.FamilyName.Count; i++)
            {
                // HH is checked before every HT and T*H list, so it takes priority over them for a
                // shared name.
                if (Common.FamilySetting_Col_SRC_Square_HH.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_HH; }
            }


            //ダイアフラム（大梁重ね）_弱軸有無
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_HT1.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_HT1.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_HT1; }
            }

            //ダイアフラム（大梁無し）_弱軸有無
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_HT2.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_HT2.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_HT2; }
            }

            //外ダイアキャップ（大梁重ね）_弱軸有無
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_HT3.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_HT3.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_HT3; }
            }

            //外ダイアキャップ（大梁無し）_弱軸
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_HT4.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_HT4.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_HT4; }
            }

            //スリーブ
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_HT5.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_HT5.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_HT5; }
            }

            //スリーブ（ダイアフラム）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_HT6.FamilyName.Count; i++)
            {
                // HT6 is the last of the HT group; the T*H lists below are reached only if all HT
                // lists miss.
                if (Common.FamilySetting_Col_SRC_Square_HT6.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_HT6; }
            }

            //ダイアフラム（大梁重ね）_弱軸有無（プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_T1H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_T1H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_T1H; }
            }

            //ダイアフラム（大梁無し）_弱軸有無 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_T2H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_T2H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_T2H; }
            }

            //外ダイアキャップ（大梁重ね）_弱軸有無 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_T3H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_T3H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_T3H; }
            }

            //外ダイアキャップ（大梁無し）_弱軸 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_T4H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_T4H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_T4H; }
            }

            //スリーブ （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_T5H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Square_T5H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_T5H; }
            }

            //スリーブ（ダイアフラム） （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Square_T6H.FamilyName.Count; i++)
            {
                // This is the last square SRC list; a miss here falls through to NoType.
                if (Common.FamilySetting_Col_SRC_Square_T6H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Square_T6H; }
            }

            // Returned when none of the square SRC lists contains the name.
            return Common.FamilyType.NoType;
        }

        /// <summary>
        /// 柱SRC形状タイプを取得_円形
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetColumnFamilyType_SRC_Circle(string familyName)
        {
            // Circular SRC columns are looked up in the Sylinder setting lists, whose names are
            // used as they stand. The scan is otherwise the same as the square version. The same
            // name can therefore map to a square or a circular enum value depending on which of
            // the two methods the caller uses.
            familyName += ".rfa";

            //H (y) 
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_Hy.FamilyName.Count; i++)
            {
                // The first match returns C_SRC_Sylinder_Hy; the later lists are not searched.
                if (Common.FamilySetting_Col_SRC_Sylinder_Hy.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_Hy; }
            }

            //H(z)
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_Hz.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_Hz.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_Hz; }
            }

            //BOX
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_BX.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_BX.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_BX; }
            }

            //P
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_P.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_P.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_P; }
            }


            //補剛型H
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_HH.FamilyName.Count; i++)
            {
                // This holds the same position as HH in the square lookup, ahead of all HT and T*H
                // lists.
                if (Common.FamilySetting_Col_SRC_Sylinder_HH.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_HH; }
            }


            //ダイアフラム（大梁重ね）_弱軸有無
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_HT1.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_HT1.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_HT1; }
            }

            //ダイアフラム（大梁無し）_弱軸有無
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_HT2.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_HT2.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_HT2; }
            }

            //外ダイアキャップ（大梁重ね）_弱軸有無
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_HT3.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_HT3.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_HT3; }
            }

            //外ダイアキャップ（大梁無し）_弱軸
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_HT4.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_HT4.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_HT4; }
            }

            //スリーブ
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_HT5.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_HT5.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_HT5; }
            }

            //スリーブ（ダイアフラム）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_HT6.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_HT6.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_HT6; }
            }

            //ダイアフラム（大梁重ね）_弱軸有無（プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_T1H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_T1H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_T1H; }
            }

            //ダイアフラム（大梁無し）_弱軸有無 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_T2H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_T2H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_T2H; }
            }

            //外ダイアキャップ（大梁重ね）_弱軸有無 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_T3H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_T3H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_T3H; }
            }

            //外ダイアキャップ（大梁無し）_弱軸 （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_T4H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_T4H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_T4H; }
            }

            //スリーブ （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_T5H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Col_SRC_Sylinder_T5H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_T5H; }
            }

            //スリーブ（ダイアフラム） （プレート補剛型）
            for (int i = 0; i < Common.FamilySetting_Col_SRC_Sylinder_T6H.FamilyName.Count; i++)
            {
                // This is the final circular SRC list; a miss falls through to NoType.
                if (Common.FamilySetting_Col_SRC_Sylinder_T6H.FamilyName[i] == familyName) { return Common.FamilyType.C_SRC_Sylinder_T6H; }
            }

            // Returned when none of the circular SRC lists contains the name.
            return Common.FamilyType.NoType;
        }
        #endregion

        #region 梁族名判別_断面
        /// <summary>
        /// 梁タイプを判別
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns></returns>
        internal static Common.FamilyType GetGirderFamilyType(string familyName)
        {
            // The initial NoType is overwritten by the first lookup, so it only names the fallback
            // value.
            Common.FamilyType Ret = Common.FamilyType.NoType;

            //RC梁
            Ret = GetGirderFamilyType_RC(familyName);
            // RC is tried first, and any result other than NoType ends the chain. A name that also
            // appears in a steel or SRC list is therefore reported as RC; for example, a name in
            // both FamilySetting_Gir_RC and FamilySetting_Gir_S_H gives G_RC.
            if (Ret != Common.FamilyType.NoType) return Ret;
            //S梁
            Ret = GetGirderFamilyType_Steel(familyName);
            // Steel is reached only when the RC lookup returned NoType, and it has priority over
            // SRC.
            if (Ret != Common.FamilyType.NoType) return Ret;

            //SRC梁
            Ret = GetGirderFamilyType_SRC(familyName);

            // The SRC result is returned as it is, so NoType here means that none of the three
            // material lookups recognised the name.
            return Ret;

        }
        /// <summary>
        /// RC梁ファミリの梁部材タイプを取得
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetGirderFamilyType_RC(string familyName)
        {
            // Each material lookup appends ".rfa" itself. The chaining methods therefore pass the
            // bare name, and the suffix is never added twice.
            familyName += ".rfa";

            //大梁
            for (int i = 0; i < Common.FamilySetting_Gir_RC.FamilyName.Count; i++)
            {
                // The plain girder list is searched before the haunched and cantilever lists. A
                // name in more than one of them resolves to G_RC.
                if (Common.FamilySetting_Gir_RC.FamilyName[i] == familyName) { return Common.FamilyType.G_RC; }
            }

            //大梁ハンチあり
            for (int i = 0; i < Common.FamilySetting_Gir_RC_Hunch.FamilyName.Count; i++)
            {
                // Reached only when the plain RC girder list misses.
                if (Common.FamilySetting_Gir_RC_Hunch.FamilyName[i] == familyName) { return Common.FamilyType.G_RC_Hunch; }
            }


            //大梁片持大梁
            for (int i = 0; i < Common.FamilySetting_Gir_RC_Canti.FamilyName.Count; i++)
            {
                // Cantilever RC is the last RC list checked.
                if (Common.FamilySetting_Gir_RC_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_RC_Canti; }
            }




            // NoType from this method lets GetGirderFamilyType move on to the steel lookup.
            return Common.FamilyType.NoType;
        }
        /// <summary>
        /// 梁鉄骨形状タイプを取得
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetGirderFamilyType_Steel(string familyName)
        {
            // The scan order is plain H, haunched H, BOX, P, T, L, FB and C, followed by the
            // cantilever version of H, BOX, P, T, L, FB and C in that order.
            familyName += ".rfa";

            //大梁
            for (int i = 0; i < Common.FamilySetting_Gir_S_H.FamilyName.Count; i++)
            {
                // A plain H match returns at once, before the haunched and cantilever lists are
                // searched.
                if (Common.FamilySetting_Gir_S_H.FamilyName[i] == familyName) { return Common.FamilyType.G_S_H; }
            }

            //大梁ハンチあり
            for (int i = 0; i < Common.FamilySetting_Gir_S_H_Hunch.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_H_Hunch.FamilyName[i] == familyName) { return Common.FamilyType.G_S_H_Hunch; }
            }


            //BOX
            for (int i = 0; i < Common.FamilySetting_Gir_S_BX.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_BX.FamilyName[i] == familyName) { return Common.FamilyType.G_S_BX; }
            }

            //P
            for (int i = 0; i < Common.FamilySetting_Gir_S_P.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_P.FamilyName[i] == familyName) { return Common.FamilyType.G_S_P; }
            }

            //T
            for (int i = 0; i < Common.FamilySetting_Gir_S_T.FamilyName.Count; i++)
            {
                // T, L, FB and C each have their own list and enum value. They are checked only
                // after H, BOX and P all miss.
                if (Common.FamilySetting_Gir_S_T.FamilyName[i] == familyName) { return Common.FamilyType.G_S_T; }
            }

            //L
            for (int i = 0; i < Common.FamilySetting_Gir_S_L.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_L.FamilyName[i] == familyName) { return Common.FamilyType.G_S_L; }
            }

            //FB
            for (int i = 0; i < Common.FamilySetting_Gir_S_FB.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_FB.FamilyName[i] == familyName) { return Common.FamilyType.G_S_FB; }
            }

            //C
            for (int i = 0; i < Common.FamilySetting_Gir_S_C.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_C.FamilyName[i] == familyName) { return Common.FamilyType.G_S_C; }
            }

            //片持H
            for (int i = 0; i < Common.FamilySetting_Gir_S_H_Canti.FamilyName.Count; i++)
            {
                // Cantilever lists are searched only after every straight-shape list misses, so a
                // name shared with a straight list resolves to the straight type.
                if (Common.FamilySetting_Gir_S_H_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_H_Canti; }
            }

            //片持BOX
            for (int i = 0; i < Common.FamilySetting_Gir_S_BX_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_BX_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_BX_Canti; }
            }

            //片持P
            for (int i = 0; i < Common.FamilySetting_Gir_S_P_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_P_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_P_Canti; }
            }

            //片持T
            for (int i = 0; i < Common.FamilySetting_Gir_S_T_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_T_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_T_Canti; }
            }

            //片持L
            for (int i = 0; i < Common.FamilySetting_Gir_S_L_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_L_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_L_Canti; }
            }

            //片持FB
            for (int i = 0; i < Common.FamilySetting_Gir_S_FB_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_FB_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_FB_Canti; }
            }

            //片持C
            for (int i = 0; i < Common.FamilySetting_Gir_S_C_Canti.FamilyName.Count; i++)
            {
                // This is the last steel girder list; a miss falls through to NoType.
                if (Common.FamilySetting_Gir_S_C_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_C_Canti; }
            }


            // NoType lets GetGirderFamilyType go on to the SRC lookup.
            return Common.FamilyType.NoType;
        }

        /// <summary>
        /// 梁SRC形状タイプを取得
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetGirderFamilyType_SRC(string familyName)
        {
            // The SRC girder lookup has only two lists: plain H and cantilever H.
            familyName += ".rfa";

            //大梁
            for (int i = 0; i < Common.FamilySetting_Gir_SRC_H.FamilyName.Count; i++)
            {
                // A plain SRC H match takes priority over the cantilever list.
                if (Common.FamilySetting_Gir_SRC_H.FamilyName[i] == familyName) { return Common.FamilyType.G_SRC_H; }
            }
            //大梁片持
            for (int i = 0; i < Common.FamilySetting_Gir_SRC_H_Canti.FamilyName.Count; i++)
            {
                // Reached only when the plain SRC H list misses.
                if (Common.FamilySetting_Gir_SRC_H_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_SRC_H_Canti; }
            }



            // This is also the final result of GetGirderFamilyType when no material matched.
            return Common.FamilyType.NoType;
        }
        #endregion

        #region 梁族名判別_符号
        /// <summary>
        /// （実際の配置がなくても）梁タイプを判別
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns></returns>
        internal static Common.FamilyType GetBeamFamilyType(string familyName)
        {
            // This follows the same RC, steel, SRC chain as GetGirderFamilyType and stops at the
            // first result other than NoType.
            Common.FamilyType Ret = Common.FamilyType.NoType;

            //RC梁
            Ret = GetBeamFamilyType_RC(familyName);
            // An RC hit ends the chain, so RC takes priority for a name shared between materials.
            if (Ret != Common.FamilyType.NoType) return Ret;
            //S梁
            Ret = GetBeamFamilyType_Steel(familyName);
            // Steel is tried only after the RC lookup returns NoType.
            if (Ret != Common.FamilyType.NoType) return Ret;

            //SRC梁
            Ret = GetBeamFamilyType_SRC(familyName);

            // The SRC result, NoType included, is returned unchanged.
            return Ret;

        }
        /// <summary>
        /// （実際の配置がなくても）RC梁ファミリの梁部材タイプを取得
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetBeamFamilyType_RC(string familyName)
        {
            // This reads the same FamilySetting_Gir_RC lists in the same order as
            // GetGirderFamilyType_RC, so for any name the two methods return the same value.
            familyName += ".rfa";

            //大梁
            for (int i = 0; i < Common.FamilySetting_Gir_RC.FamilyName.Count; i++)
            {
                // The first match wins, exactly as in the girder version.
                if (Common.FamilySetting_Gir_RC.FamilyName[i] == familyName) { return Common.FamilyType.G_RC; }
            }

            //大梁ハンチあり
            for (int i = 0; i < Common.FamilySetting_Gir_RC_Hunch.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_RC_Hunch.FamilyName[i] == familyName) { return Common.FamilyType.G_RC_Hunch; }
            }


            //大梁片持大梁
            for (int i = 0; i < Common.FamilySetting_Gir_RC_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_RC_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_RC_Canti; }
            }




            // NoType sends GetBeamFamilyType on to the steel lookup.
            return Common.FamilyType.NoType;
        }
        /// <summary>
        /// （実際の配置がなくても）梁鉄骨形状タイプを取得
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetBeamFamilyType_Steel(string familyName)
        {
            // This searches the same steel girder lists in the same order as
            // GetGirderFamilyType_Steel, so both methods give the same value for the same name.
            familyName += ".rfa";

            //大梁
            for (int i = 0; i < Common.FamilySetting_Gir_S_H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_H.FamilyName[i] == familyName) { return Common.FamilyType.G_S_H; }
            }

            //大梁ハンチあり
            for (int i = 0; i < Common.FamilySetting_Gir_S_H_Hunch.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_H_Hunch.FamilyName[i] == familyName) { return Common.FamilyType.G_S_H_Hunch; }
            }


            //BOX
            for (int i = 0; i < Common.FamilySetting_Gir_S_BX.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_BX.FamilyName[i] == familyName) { return Common.FamilyType.G_S_BX; }
            }

            //P
            for (int i = 0; i < Common.FamilySetting_Gir_S_P.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_P.FamilyName[i] == familyName) { return Common.FamilyType.G_S_P; }
            }

            //T
            for (int i = 0; i < Common.FamilySetting_Gir_S_T.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_T.FamilyName[i] == familyName) { return Common.FamilyType.G_S_T; }
            }

            //L
            for (int i = 0; i < Common.FamilySetting_Gir_S_L.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_L.FamilyName[i] == familyName) { return Common.FamilyType.G_S_L; }
            }

            //FB
            for (int i = 0; i < Common.FamilySetting_Gir_S_FB.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_FB.FamilyName[i] == familyName) { return Common.FamilyType.G_S_FB; }
            }

            //C
            for (int i = 0; i < Common.FamilySetting_Gir_S_C.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_C.FamilyName[i] == familyName) { return Common.FamilyType.G_S_C; }
            }

            //片持H
            for (int i = 0; i < Common.FamilySetting_Gir_S_H_Canti.FamilyName.Count; i++)
            {
                // As in the girder version, cantilever lists come after all straight shapes.
                if (Common.FamilySetting_Gir_S_H_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_H_Canti; }
            }

            //片持BOX
            for (int i = 0; i < Common.FamilySetting_Gir_S_BX_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_BX_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_BX_Canti; }
            }

            //片持P
            for (int i = 0; i < Common.FamilySetting_Gir_S_P_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_P_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_P_Canti; }
            }

            //片持T
            for (int i = 0; i < Common.FamilySetting_Gir_S_T_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_T_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_T_Canti; }
            }

            //片持L
            for (int i = 0; i < Common.FamilySetting_Gir_S_L_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_L_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_L_Canti; }
            }

            //片持FB
            for (int i = 0; i < Common.FamilySetting_Gir_S_FB_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_FB_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_FB_Canti; }
            }

            //片持C
            for (int i = 0; i < Common.FamilySetting_Gir_S_C_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_S_C_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_S_C_Canti; }
            }


            // NoType sends GetBeamFamilyType on to the SRC lookup.
            return Common.FamilyType.NoType;
        }

        /// <summary>
        /// （実際の配置がなくても）梁SRC形状タイプを取得
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetBeamFamilyType_SRC(string familyName)
        {
            // This uses the same two SRC lists in the same order as GetGirderFamilyType_SRC.
            familyName += ".rfa";

            //大梁
            for (int i = 0; i < Common.FamilySetting_Gir_SRC_H.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_SRC_H.FamilyName[i] == familyName) { return Common.FamilyType.G_SRC_H; }
            }
            //大梁片持
            for (int i = 0; i < Common.FamilySetting_Gir_SRC_H_Canti.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Gir_SRC_H_Canti.FamilyName[i] == familyName) { return Common.FamilyType.G_SRC_H_Canti; }
            }



            // This is the final result of GetBeamFamilyType when no material matched.
            return Common.FamilyType.NoType;
        }
        #endregion

        #region ブレース族名判別
        /// <summary>
        /// ブレースファミリ判定
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetBraceFamilyType(string familyName)
        {
            // Only steel brace lists exist. They are tried in the order H, C, P, T, BOX, and the
            // scan stops at the first list that contains the suffixed name.
            familyName += ".rfa";

            //H
            for (int i = 0; i < Common.FamilySetting_Bra_S_H.FamilyName.Count; i++)
            {
                // An H match returns Bra_S_H before the other shapes are searched.
                if (Common.FamilySetting_Bra_S_H.FamilyName[i] == familyName) { return Common.FamilyType.Bra_S_H; }
            }

            //C
            for (int i = 0; i < Common.FamilySetting_Bra_S_C.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Bra_S_C.FamilyName[i] == familyName) { return Common.FamilyType.Bra_S_C; }
            }

            //P
            for (int i = 0; i < Common.FamilySetting_Bra_S_P.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Bra_S_P.FamilyName[i] == familyName) { return Common.FamilyType.Bra_S_P; }
            }

            //T
            for (int i = 0; i < Common.FamilySetting_Bra_S_T.FamilyName.Count; i++)
            {
                if (Common.FamilySetting_Bra_S_T.FamilyName[i] == familyName) { return Common.FamilyType.Bra_S_T; }
            }

            //BOX
            for (int i = 0; i < Common.FamilySetting_Bra_S_BX.FamilyName.Count; i++)
            {
                // BOX is checked last; a miss here returns NoType.
                if (Common.FamilySetting_Bra_S_BX.FamilyName[i] == familyName) { return Common.FamilyType.Bra_S_BX; }
            }



            // Returned when no brace list contains the name.
            return Common.FamilyType.NoType;

        }
        #endregion

        #region 基礎族名判別
        /// <summary>
        /// 基礎ファミリ判定
        /// </summary>
        /// <param name="familyName">ファミリ名</param>
        /// <returns>配置汎用タイプ列挙値</returns>
        internal static Common.FamilyType GetKisoFamilyType(string familyName)
        {
            // Ret is never reassigned. It serves only as the NoType fallback returned when the
            // foundation list has no match.
            Common.FamilyType Ret = Common.FamilyType.NoType;


            // The suffix is added after Ret is declared, but before the only list scan.
            familyName += ".rfa";

            //箱
            for (int i = 0; i < Common.FamilySetting_Kiso.FamilyName.Count; i++)
            {
                // A single foundation list exists, and any match maps to Kiso_Box.
                if (Common.FamilySetting_Kiso.FamilyName[i] == familyName) { return Common.FamilyType.Kiso_Box; }
            }



            // This is always NoType at this point, because a match returns from inside the loop.
            return Ret;
        }
        #endregion

        #region 梁接合情報
        /// <summary>
        /// 梁接合情報構造体
        /// </summary>
        internal struct RowStruct
        {
            /// <summary>
            /// Init sets this to -1, while a struct created without Init holds 0, so the two
            /// starting states differ.
            /// </summary>
            internal int Level1;                            //通り芯交点情報(始点側)
            internal int Level2;                            //通り芯交点情報(終点側)
            /// <summary>
            /// Kai1 and Kai2 become empty strings after Init; in a fresh struct that has not been
            /// initialised they are null.
            /// </summary>
            internal string Kai1;
            internal string Kai2;
            /// <summary>
            /// UFlg and DFlg both start false after Init, the same as the zero-filled default.
            /// </summary>
            internal bool UFlg;                             //梁端部上側フラグ
            internal bool DFlg;                             //梁端部下側フラグ
            /// <summary>
            /// TopLevel and BottomLevel start at 0 in both the default and the initialised state.
            /// </summary>
            internal double TopLevel;                       //梁天端高さ
            internal double BottomLevel;                    //梁下端高さ

            /// <summary>
            /// This field is declared public, unlike the others. Init sets it to true, but a struct
            /// used without Init leaves it false.
            /// </summary>
            public bool Disp_Joint;                         //接合部配置有無

            /// <summary>
            /// 構造体の初期化
            /// </summary>
            public void Init()
            {
                // Init must be called before use. C# zero-fills a new struct, which would leave
                // Level1 and Level2 at 0 instead of -1, Kai1 and Kai2 null, and Disp_Joint false
                // instead of true.
                Level1 = -1;
                Level2 = -1;
                // An empty string rather than null lets code compare or concatenate these fields
                // without a null check.
                Kai1 = "";
                Kai2 = "";
                UFlg = false;
                DFlg = false;
                TopLevel = 0;
                BottomLevel = 0;

                // Joint display starts enabled, so a caller has to clear this field explicitly to
                // suppress it.
                Disp_Joint = true;
            }
        }
        #endregion

        #region 柱情報

        /// <summary>
        /// 柱フレーム情報
        /// </summary>
        private struct ColTypeStruct
        {
            /// <summary>
            /// Init sets this to "", while a struct created without Init holds null.
            /// </summary>
            internal string Fugo;                           //符号

            /// <summary>
            /// This holds a value returned by one of the column lookups; Init resets it to NoType.
            /// </summary>
            internal Common.FamilyType Type;                //柱タイプ
            /// <summary>
            /// ElementId is a reference type, so sID, sID2, eID and eID2 are null in a fresh
            /// struct, and Init does not assign them.
            /// </summary>
            internal ElementId sID;                         //今回使うファミリシンボル
            internal ElementId sID2;                        //今回使うファミリシンボル
            internal ElementId eID;                         //今回使うタイプ
            internal ElementId eID2;                        //今回使うタイプ

            internal string Kai1;                           //柱始点階
            internal string Kai2;                           //柱終点階

            /// <summary>
            /// These are plain ints with no initial value from Init, so they start at 0 in a new
            /// struct.
            /// </summary>
            internal int Level1;                            //通り芯交点情報(始点側)
            internal int Level2;                            //通り芯交点情報(終点側)

            /// <summary>
            /// This resets only Fugo and Type. The ids, Kai1, Kai2, Level1 and Level2 keep whatever
            /// they held before, so a reused struct needs those fields assigned explicitly.
            /// </summary>
            public void Init()
            {
                Fugo = "";
                // NoType here matches the not-found value the lookups return, so an unset column
                // reads the same as an unrecognised family.
                Type = Common.FamilyType.NoType;
            }
        }


        #endregion

    }

}
