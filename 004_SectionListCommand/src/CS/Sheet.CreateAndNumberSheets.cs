/*
 * Creates, reuses, numbers and deletes Revit drawing sheets for section-list output, changing the
 * document in ways that need a transaction opened by the caller. Create_Sheet finds an existing
 * sheet by its generated name or creates one from a title block type. It gives the sheet's title
 * block its own type named after the sheet and records that title block instance id in a
 * per-category list on Common. Delete_Sheet later takes such a list and removes the listed sheets
 * that have no placed views. The numbering methods select target sheets by name and assign numbers
 * checked against every other sheet; the other helpers read existing sheet numbers and placed
 * views. Settings in Common, SCNPData and Texts steer the naming and whether types are reused.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Design;
using System.Linq;
using System.IO;
using System.Windows.Forms;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.DB.Architecture;
using Autodesk.Revit.UI.Selection;

namespace SectionListCommand.CS
{
    internal partial class Sheet
    {
        /// <summary>
        /// 図面シートファミリ作成処理
        /// </summary>
        /// <param name="name">作成するファミリ名</param>
        /// <param name="sheetNo">作成するシート番号</param>
        /// <param name="category">シートカテゴリ</param>
        /// <param name="doc">ドキュメント</param>
        /// <param name="mode">0:一括出力、１：選択出力</param>
        /// <returns></returns>
        internal static bool Create_Sheet(string name, int sheetNo, string category,Document doc, int mode, LayoutSheet layoutSheet = null)
        {
            // Only selective output (mode 1) drives the progress gauge here, and it is paired with
            // the DecGuage call at the end of the method.
            if (mode == 1)
            {
                Common.SetGuage(category + "シート生成中", 1);
            }
            // Deferred LINQ query over all title block types; it is evaluated again by each
            // foreach below rather than stored once, and the anonymous projection just yields the
            // same FamilySymbol back.
            var famType = new FilteredElementCollector(doc)
                .OfClass(typeof(FamilySymbol))
                .OfCategory(BuiltInCategory.OST_TitleBlocks)
                .Select(elem => new { family = elem, type = elem as FamilySymbol }).Select(a => a.type);
            // Holds the title block found on an existing sheet with the generated name; when it
            // ends up non-null, no new sheet is created.
            FamilyInstance inst = null;
            // Holds the title block instance finally recorded in the per-category list, whether
            // reused or newly created.
            FamilyInstance layoutInst = null;
            // Holds the last type seen in family `name`, used as the source when a per-sheet type
            // must be duplicated.
            FamilySymbol layoutType = null;

            // True means a per-sheet type named after the sheet still has to be duplicated; reuse
            // mode starts it false, so no type is duplicated in that mode.
            bool new_flag = true;
            //２度目以降は同一図面シートを利用する設定の時
            if (Common.DrawSetting_Common.UseSameTypeSheet)
            {
                new_flag = false;
            }
            string sheetName;
            // Name example: category "X" with sheetNo 3 gives "X断面表 - 3" by default and "X断面表 (3)"
            // with OptionFlag3. In LayoutDraw mode layoutSheet must be non-null, since its
            // SheetName is read directly.
            if (Common.ComandMode == Common.CommandType.LayoutDraw)
            {
                sheetName = layoutSheet.SheetName;
            }
            else if(SCNPData.OptionFlag3)
            {
                if (category == Texts.Category_SBB)
                {
                    sheetName = Texts.Category_SBB_Option3 + "断面表 (" + sheetNo.ToString() + ")";
                }
                else
                {
                    sheetName = category + "断面表 (" + sheetNo.ToString() + ")";
                }
            }
            else
            {
                sheetName = category + "断面表 - " + sheetNo.ToString();
            }

            //既存の図面シートにカテゴリ名＋図面番号（例：シートAA → A-01）の図面シートがあれば、それを流用する。
            ElementCategoryFilter viewSheetCategoryFilter = new ElementCategoryFilter(BuiltInCategory.OST_Sheets); //シートカテゴリのフィルター作成
            // Linear scan comparing every sheet's name with sheetName; a match means the sheet is
            // reused instead of created.
            foreach (var e in new FilteredElementCollector(doc).WherePasses(viewSheetCategoryFilter).WhereElementIsNotElementType().ToElements())
            {
                ViewSheet vs = e as ViewSheet;
                //図面シートだったら
                if (vs != null && vs.Name == sheetName)
                {
                    ElementCategoryFilter viewSheetFamilyFilter = new ElementCategoryFilter(BuiltInCategory.OST_TitleBlocks); //図面シートのファミリのフィルター作成
                    // A collector scoped to the sheet's id returns only the title blocks placed on
                    // that sheet.
                    foreach (var e2 in new FilteredElementCollector(doc, e.Id).WherePasses(viewSheetFamilyFilter).WhereElementIsNotElementType().ToElements())
                    {
                        // inst is set even in reuse mode, so any title block found here stops the
                        // creation branch below from running.
                        inst = e2 as FamilyInstance;
                        if (inst != null && Common.DrawSetting_Common.UseSameTypeSheet == false)
                        {
                            // FamilyInstance.Name gives the name of its type, so the type work is
                            // skipped once the instance already uses family `name` with a type
                            // named after the sheet.
                            if (inst.Symbol.FamilyName != name || inst.Name != sheetName)
                            {
                                //図面シートファミリでタイプ名＋図面番号に一致するものがあるか走査　無ければ図面番号を連結した新規タイプを作成する
                                foreach (var fs in famType)
                                {
                                    //ファミリが分類しているものかつファミリ名が正しいかどうか
                                    if (fs != null && fs.FamilyName == name)
                                    {
                                        // Keeps overwriting, so after the scan this is the last
                                        // type of family `name`, or the one whose name matched.
                                        layoutType = fs;

                                        //タイプ名が一致していたら
                                        if (fs.Name == sheetName)
                                        {
                                            new_flag = false;
                                            //すでに入っている図面シートファミリがせっていしようとしているものと異なっていたら変更する
                                            if (inst.Symbol.Id != fs.Id)
                                            {
                                                // ChangeTypeId swaps the title block's type in
                                                // place, keeping the sheet and the instance.
                                                inst.ChangeTypeId(fs.Id);
                                            }
                                            break;
                                        }
                                    }
                                }

                                // Reached when no type of family `name` is called sheetName, e.g.
                                // only "A1" exists and sheetName is "X断面表 - 3"; the last type seen
                                // is copied under the sheet name.
                                if (new_flag)
                                {
                                    //無ければ、一般的なのから変数を参照して、図面番号をタイプ名に使って複製する。
                                    if (layoutType != null)
                                    {
                                        // The copy is a new type in the same family, so the title
                                        // parameter set below affects only this sheet's title
                                        // block.
                                        var sym = layoutType.Duplicate(sheetName) as FamilySymbol;
                                        inst.ChangeTypeId(sym.Id);
                                    }
                                }
                            }
                            // The title parameter lives on the type, which is why each sheet gets
                            // its own type: all instances sharing a type would show the same
                            // title.
                            inst.Symbol.LookupParameter(Texts.ListParameter_Title_Zumen).Set(sheetName);//パラメータに図面名を代入      
                        }
                    }
                }
            }


            #region 新規図面シートファミリタイプ作成
            //すでに存在するタイプを流用する場合は、それを使用　流用しない場合は図面番号が追加された新規のタイプを作成する
            if (inst != null)
            {
                // An existing sheet was found, so its title block is recorded as is.
                layoutInst = inst;
            }
            else
            {
                // Here `name` is compared with the type name; the first matching type creates the
                // sheet, and the break after this block stops the scan even if no instance was
                // handled.
                foreach (var fs in famType)
                {
                    //ファミリが分類しているものかつファミリ名が正しいかどうか
                    if (fs != null && fs.Name == name)
                    {
                        // ViewSheet.Create makes a new sheet carrying one instance of the given
                        // title block type.
                        ViewSheet newViewSheet = ViewSheet.Create(doc, fs.Id);
                        ElementCategoryFilter familyInstanceCategoryFilter = new ElementCategoryFilter(BuiltInCategory.OST_TitleBlocks);
                        foreach (var e in new FilteredElementCollector(doc, newViewSheet.Id).WherePasses(familyInstanceCategoryFilter).WhereElementIsNotElementType().ToElements())
                        {
                            layoutInst = e as FamilyInstance;
                            if (layoutInst != null)
                            { 
                                // In reuse mode the instance is handled only when its type's title
                                // parameter reads the literal "テンプレート"; otherwise continue moves
                                // on to the next title block on the sheet.
                                if (Common.DrawSetting_Common.UseSameTypeSheet)
                                {
                                    //テンプレートだったら処理を急ぐ
                                    if (fs.LookupParameter(Texts.ListParameter_Title_Zumen).AsString() != "テンプレート")
                                    {
                                        continue;
                                    }
                                }
                                else
                                {
                                    // The sheet was made from a type named `name`, so its own
                                    // title block normally passes this check.
                                    if (layoutInst.Name != name)
                                    {
                                        continue;
                                    }
                                }

                                // Ensures the instance uses a type named `name` among the types
                                // valid for it, changing only when the ids differ.
                                foreach (ElementId id in layoutInst.GetValidTypes())
                                {
                                    FamilySymbol _fs = doc.GetElement(id) as FamilySymbol;

                                    if (_fs != null && _fs.Name == name)
                                    {
                                        //IDが異なる場合は変更
                                        if (layoutInst.Symbol.Id != id)
                                        {
                                            layoutInst.ChangeTypeId(id);
                                        }
                                        break;
                                    }
                                }

                                // The sheet is renamed first so that newViewSheet.Name equals
                                // sheetName in the type search that follows.
                                newViewSheet.Name = sheetName;
                                // Looks for a type in the same family already named after the
                                // sheet, which is applied instead of duplicating a new one.
                                foreach (var item2 in layoutInst.GetValidTypes())
                                {
                                    var newFs = doc.GetElement(item2) as FamilySymbol;
                                    if (newFs != null && newFs.Family.Id == layoutInst.Symbol.Family.Id && newFs.Name == newViewSheet.Name)
                                    {
                                        //同一図面シートを使う場合は処理を急ぐ
                                        //そのまま抜ける
                                        if (Common.DrawSetting_Common.UseSameTypeSheet)
                                        {
                                            // In reuse mode a matching type is found but not
                                            // applied; the instance keeps its current type.
                                            break;
                                        }

                                        new_flag = false;//同じのお有りじゃなから。
                                        layoutInst.ChangeTypeId(item2);
                                        break;
                                    }
                                }

                                // No type named after the sheet exists, so the current type is
                                // copied under sheetName and assigned, e.g. "A1" becomes a new
                                // "X断面表 - 3".
                                if (new_flag)
                                {
                                    var sym = layoutInst.Symbol.Duplicate(sheetName) as FamilySymbol;
                                    layoutInst.ChangeTypeId(sym.Id);
                                }

                                //同一図面シートを使う場合は処理を急ぐ
                                //パラメータの更新にいかない。
                                if (!Common.DrawSetting_Common.UseSameTypeSheet)
                                {
                                    // Skipped in reuse mode so that the title on the shared type
                                    // is not overwritten for every sheet that uses it.
                                    layoutInst.Symbol.LookupParameter(Texts.ListParameter_Title_Zumen).Set(sheetName);//パラメータに図面名を代入
                                }

                                // Only the first title block on the new sheet that passes the
                                // checks above is processed.
                                break;
                            }
                        }

                        break;
                    }
                }
            } 
            #endregion
            //シートの生成結果の追加
            if (layoutInst != null)
            {
               // A title block's OwnerViewId is the sheet it sits on; with OptionFlag3 that
               // sheet's "記事欄" parameter receives ConvertDate, and nothing is written when the
               // parameter is absent.
               if(SCNPData.OptionFlag3 && layoutInst.OwnerViewId != ElementId.InvalidElementId)
                {
                    var ownerViewSheet = doc.GetElement(layoutInst.OwnerViewId);
                    if(ownerViewSheet!=null)
                    {
                        var para = ownerViewSheet.LookupParameter("記事欄");
                        if (para != null)
                        {
                            para.Set(Common.DrawSetting_Common.ConvertDate);
                        }
                    }
                }
                // The title block instance id, not the sheet id, is recorded; Delete_Sheet maps it
                // back to its sheet through OwnerViewId. A category matching none of these
                // branches is not recorded.
                if (category == Texts.Category_CCC)
                {
                    Common.SheetList_CCC.Add(layoutInst.Id);
                }
                else if(category == Texts.Category_GGG)
                {
                    Common.SheetList_GGG.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_FGG)
                {
                    Common.SheetList_FGG.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_FBB)
                {
                    Common.SheetList_FBB.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_BBB)
                {
                    Common.SheetList_BBB.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_SGG)
                {
                    Common.SheetList_SGG.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_SBB)
                {
                    Common.SheetList_SBB.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_SCC)
                {
                    Common.SheetList_SCC.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_SLA)
                {
                    Common.SheetList_SLA.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_WWW)
                {
                    Common.SheetList_WWW.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_BWW)
                {
                    Common.SheetList_BWW.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_SSS)
                {
                    Common.SheetList_SSS.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_FF1)
                {
                    Common.SheetList_FF1.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_FF2)
                {
                    Common.SheetList_FF2.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_RCSS)
                {
                    Common.SheetList_RCSS.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_HECOS)
                {
                    Common.SheetList_HECOS.Add(layoutInst.Id);
                }
                else if (category == Texts.Category_DrawLayout)
                {
                    Common.SheetList_Layout.Add(layoutInst.Id);
                }
            }

            if (mode == 1)
            {
                Common.DecGuage(category + "シート生成中");
            }
            // Returns true on every path, so the result carries no success information.
            return true;
        }

        /// <summary>
        /// Lineが消えた図面シートの削除
        /// </summary>
        /// <param name="SheetList">削除対象のシートListを指定</param>
        /// <param name="doc">ドキュメント</param>
        /// <returns></returns>
        //削除リストとLineリストを比較して消えた図面シートを削除
        internal static bool Delete_Sheet(List<ElementId> SheetList,Document doc)
        {
            ElementCategoryFilter viewSheetfilter = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);
            // Sheets are collected once; a sheet deleted below stays in this list, but the inner
            // loop breaks right after the deletion and the outer loop moves on to the next sheet.
            IList<Element> sheetList = new FilteredElementCollector(doc).WherePasses(viewSheetfilter).WhereElementIsNotElementType().ToElements();
            FamilyInstance fInst;
            ViewSheet viewSheet = null;
            for (int i = 0; i < sheetList.Count; i++)
            {
                for (int j = 0; j < SheetList.Count; j++)
                {
                    // SheetList holds title block instance ids as recorded by Create_Sheet; ids
                    // that no longer resolve to a FamilyInstance are skipped.
                    fInst = doc.GetElement(SheetList[j]) as FamilyInstance;
                    viewSheet = null;
                    if (fInst != null &&  fInst.OwnerViewId == sheetList[i].Id)
                    {
                        viewSheet = sheetList[i] as ViewSheet;
                        //配置ビューが空ならそのシートは不要のため削除
                        if (viewSheet.GetAllPlacedViews().Count == 0)
                        {
                            // Once its sheet is gone, the remaining ids need no comparison against
                            // it.
                            doc.Delete(viewSheet.Id);
                            break;
                        }
                    }
                }
            }
            return true;
        }

        /// <summary>
        /// 図面シートに図面番号を設定
        /// </summary>
        /// <param name="category">シートカテゴリ</param>
        /// <param name="doc">ドキュメント</param>
        /// <param name="sheetNum">設定された図面番号</param>
        internal static void SetSheetNumber(string category,Document doc,ref int sheetNum, bool layoutFlag = false)
        {
            ElementCategoryFilter viewSheetfilter = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);
            // The full sheet list is used for collision checks; SheetNumber is read live, so
            // numbers assigned earlier in this call are seen.
            IList<Element> sheetList = new FilteredElementCollector(doc).WherePasses(viewSheetfilter).WhereElementIsNotElementType().ToElements();
            List<Element> _sheetList = new List<Element>();
            ViewSheet viewSheet = null;

            if (layoutFlag)
            {
                // Only layout sheets without a fixed number (empty SheetNo) are numbered here;
                // sheets with a SheetNo get it from SetLayoutSheetNumber.
                for (int i = 0; i < Common.LayoutSheets.Count; i++)
                {
                    if (Common.LayoutSheets[i].SheetNo=="")
                    {
                        // Exact name match against all sheets; when several share the name, only
                        // the first is taken.
                        var ele = new FilteredElementCollector(doc).OfClass(typeof(ViewSheet))
                        .Select(elem => new { elem, type = elem as ViewSheet }).Where(a => a.type.Name == Common.LayoutSheets[i].SheetName).Select(a => a.type);

                        if (ele.Count() > 0)
                        {
                            _sheetList.Add(ele.First());
                        }
                    }     
                }
            }
            else
            {
                // With OptionFlag3 the search text becomes the option prefix that Create_Sheet
                // uses for SBB sheet names.
                if (SCNPData.OptionFlag3)
                {
                    //断面表オプション生成の場合
                    category = Texts.Category_SBB_Option3;
                }

                // Contains is a substring match: category "X" selects "X断面表 - 3" and any other
                // sheet whose name includes "X".
                foreach (var item in new FilteredElementCollector(doc).OfClass(typeof(ViewSheet))
                            .Select(elem => new { elem, type = elem as ViewSheet }).Where(a => a.type.Name.Contains(category)).Select(a => a.type))
                {
                    _sheetList.Add(item);
                }
            }

            for (int i = 0; i < _sheetList.Count; i++)
            {
                viewSheet = _sheetList[i] as ViewSheet;               

                while(true)
                {
                    // The candidate comes from the shared SheetNumber setting: "S.5" for 5
                    // normally, just "5" with OptionFlag3.
                    string sheetNumber = "";

                    if (SCNPData.OptionFlag3)
                    {
                        sheetNumber = Common.DrawSetting_Common.SheetNumber.ToString();
                    }
                    else
                    {
                        sheetNumber = "S." + Common.DrawSetting_Common.SheetNumber.ToString();
                    }

                    bool existFlag = false;
                    // The target sheet itself is excluded, so keeping its current number does not
                    // count as a collision.
                    foreach (Element e in sheetList)
                    {
                        ViewSheet _viewSheet = e as ViewSheet;
                        if (_viewSheet != null && _viewSheet != viewSheet && _viewSheet.SheetNumber == sheetNumber)
                        {
                            existFlag = true;
                            break;
                        }
                    }

                    // The number is written only when no other sheet holds it.
                    if (existFlag == false)
                    {
                        viewSheet.SheetNumber = sheetNumber;
                        break;
                    }
                    else
                    {
                        sheetNum += 1;
                    }
                }

                // Regenerates after each sheet is numbered, before the next one is handled.
                doc.Regenerate();//エラー回避のためのリジェネレート
            }
        }

        /// <summary>
        /// Gives each drawn layout sheet with a fixed SheetNo that number, looking the sheet up by
        /// exact name and skipping it if not found; no uniqueness check is made here.
        /// </summary>
        internal static void SetLayoutSheetNumber(Document doc)
        {
            for(int i =0;i< Common.LayoutSheets.Count;i++)
            {
                if (Common.LayoutSheets[i].DrawFlag &&  Common.LayoutSheets[i].SheetNo!="")
                {
                    var ele = new FilteredElementCollector(doc).OfClass(typeof(ViewSheet))
                        .Select(elem => new { elem, type = elem as ViewSheet }).Where(a => a.type.Name == Common.LayoutSheets[i].SheetName).Select(a => a.type);

                    if (ele.Count() > 0)
                    {
                        ViewSheet vs = ele.First() as ViewSheet;
                        vs.SheetNumber = Common.LayoutSheets[i].SheetNo;
                    }
                }
            }

        }
        /// <summary>
        /// 図面シートに図面番号を設定
        /// </summary>
        /// <param name="category">シートカテゴリ</param>
        /// <param name="doc">ドキュメント</param>
        /// <param name="sheetNum">図面番号</param>
        internal static void ChangeSheetNumber(string category, Document doc, ref int sheetNum, bool layoutFlag = false)
        {
            ElementCategoryFilter viewSheetfilter = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);
            IList<Element> sheetList = new FilteredElementCollector(doc).WherePasses(viewSheetfilter).WhereElementIsNotElementType().ToElements();
            List<Element> _sheetList = new List<Element>();
            ViewSheet viewSheet = null;

            if (layoutFlag)
            {
                for (int i = 0; i < Common.LayoutSheets.Count; i++)
                {
                    if (Common.LayoutSheets[i].SheetNo == "")
                    {
                        var ele = new FilteredElementCollector(doc).OfClass(typeof(ViewSheet))
                        .Select(elem => new { elem, type = elem as ViewSheet }).Where(a => a.type.Name == Common.LayoutSheets[i].SheetName).Select(a => a.type);

                        if (ele.Count() > 0)
                        {
                            _sheetList.Add(ele.First());
                        }
                    }
                }
            }
            else
            {
                if (SCNPData.OptionFlag3)
                {
                    //断面表オプション生成の場合
                    category = Texts.Category_SBB_Option3;
                }

                foreach (var item in new FilteredElementCollector(doc).OfClass(typeof(ViewSheet))
                            .Select(elem => new { elem, type = elem as ViewSheet }).Where(a => a.type.Name.Contains(category)).Select(a => a.type))
                {
                    _sheetList.Add(item);
                }
            }

            for (int i = 0; i < _sheetList.Count; i++)
            {
                viewSheet = _sheetList[i] as ViewSheet;

                while (true)
                {

                    // Example: with sheetNum 1 and two target sheets, the first gets
                    // "DummySNum.1"; the second then sees the first holding it, so sheetNum
                    // becomes 2 and it gets "DummySNum.2". Because sheetNum is passed by ref, the
                    // caller sees the final 2.
                    string sheetNumber = "DummySNum." + sheetNum.ToString();

                    bool existFlag = false;
                    foreach (Element e in sheetList)
                    {
                        ViewSheet _viewSheet = e as ViewSheet;
                        if (_viewSheet != null && _viewSheet != viewSheet && _viewSheet.SheetNumber == sheetNumber)
                        {
                            existFlag = true;
                            break;
                        }
                    }

                    if (existFlag == false)
                    {
                        viewSheet.SheetNumber = sheetNumber;
                        break;
                    }
                    else
                    {
                        sheetNum += 1;
                    }
                }
                // Regenerates after each sheet is numbered, before the next one is handled.
                doc.Regenerate();//エラー回避のためのリジェネレート
            }
        }


        /// <summary>
        /// 図面シート番号重複チェック
        /// </summary>
        /// <param name="doc">ドキュメント</param>
        /// <param name="sheetNo">図面シート番号</param>
        /// <returns></returns>
        internal static bool CheckSheetNumber(Document doc,string sheetNo,string sheetName)
        {
            // Sheets are excluded by name so the sheet being checked does not collide with its own
            // number; any other sheet with the same name is excluded too.
            List<Element> _sheetList = new List<Element>();
            foreach (var item in new FilteredElementCollector(doc).OfClass(typeof(ViewSheet))
                    .Select(elem => new { elem, type = elem as ViewSheet }).Where(a => a.type.Name != sheetName).Select(a => a.type))
            {
                _sheetList.Add(item);
            }
            for (int i = 0; i < _sheetList.Count; i++)
            {
                // Example: sheetNo "S.3" already held by another sheet returns false; true means
                // the number is free.
                if ((_sheetList[i] as ViewSheet).SheetNumber == sheetNo)
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// 図面シート番号が使われていない最小値を調べシート番号を設定可能な値を返す
        /// </summary>
        /// <param name="doc">対象ドキュメント</param>
        /// <returns></returns>
        internal static int GetUnusedSheetNumber(Document doc)
        {
            List<Element> _sheetList = new List<Element>();
            var coll = new FilteredElementCollector(doc).OfClass(typeof(ViewSheet))
                .Select(elem => new { elem, type = elem as ViewSheet }).Select(a => a.type);
            // num is only the TryParse output; tempMax starts at 0, so with no numeric sheet
            // numbers the result is 1.
            int tempMax = 0, num = 0;
            foreach (var item in coll)
            {
                _sheetList.Add(item);
            }
            for (int i = 0; i < _sheetList.Count; i++)
            {
                // Only numbers that parse as whole integers count: "3", "10" and "S.12" give a
                // maximum of 10 and a result of 11. A negative number such as "-5" parses but
                // never exceeds the starting 0.
                if (Int32.TryParse((_sheetList[i] as ViewSheet).SheetNumber, out num))
                {
                    tempMax = Math.Max(tempMax, num);
                }
            }
            return tempMax + 1;
        }
        /// <summary>
        /// シートが断面図ビューを持っているかチェック
        /// </summary>
        /// <param name="VD">製図ビュー</param>
        /// <param name="doc">ドキュメント</param>
        /// <returns></returns>
        internal static bool Check_ViewDraft(ViewDrafting VD, Document doc)
        {
            ElementCategoryFilter viewSheetCategoryFilter = new ElementCategoryFilter(BuiltInCategory.OST_Sheets);
            // Scans every sheet; sheets with no placed views are skipped without a lookup.
            foreach (var e in new FilteredElementCollector(doc).WherePasses(viewSheetCategoryFilter).WhereElementIsNotElementType().ToElements())
            {
                ViewSheet vs = e as ViewSheet;
                //図面シートだったら
                if (vs != null && vs.GetAllPlacedViews().Count > 0)
                {
                    // Returns true on the first sheet that has VD placed on it, and false when no
                    // sheet does, including when the document has no sheets.
                    for (int i = 0; i < vs.GetAllPlacedViews().Count; i++)
                    {
                        if (vs.GetAllPlacedViews().Contains(VD.Id))
                        {
                            return true;
                        }
                    }
                }
            }
            return false;
        }
    }   
}
