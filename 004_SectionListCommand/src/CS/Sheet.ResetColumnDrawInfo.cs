/*
 * Recomputes the Same_* and Draw_Sunpo flags on the Info entries for the SCC category when
 * set.SameFL is 2. For each Common.SheetInfo_SCC entry, it first copies the three integer code
 * grids. It then writes the digit 2 at that entry's HstartIdx and HendIdx columns and reads the
 * digits back into Same_Top/Same_Bottom flags. Each Info entry is found by element id and RowInd.
 * After clearing all six Draw_Sunpo flags, it splits each y column's HendIdx..HstartIdx range into
 * runs bounded by digit 2 and sets Draw_Sunpo flags on the Info entry at the middle cell of each
 * run.
 */
namespace SectionListCommand.CS
{
    internal partial class Sheet
    {
        /// <summary>
        /// Indexes every grid as [x, y] and matches Info entries by RowInd == x. All three code
        /// grids must be at least as large as drawlist in both dimensions, and each
        /// HendIdx..HstartIdx range must lie inside drawlist's first dimension, or the array
        /// accesses throw.
        /// </summary>
        internal static bool ReSetDrawInfo_Col(
            string category,
            Common.DrawSettingStruct set,
            int[,] DanmenTypeList,
            ref System.Collections.Generic.List<Common.Infostruct> Info,
            ref Autodesk.Revit.DB.ElementId[,] drawlist,
            int[,] drawlist_InfoInd,
            int[,] DanmenTypeList_L,
            int[,] DanmenTypeList_R)
        {
            // Returns false with Info untouched unless all three gate conditions hold. An empty
            // SheetInfo_SCC passes the gate, runs no per-entry loops, yet still clears every
            // Draw_Sunpo flag below and returns true.
            if (category != Texts.Category_SCC || set.SameFL != 2 || Common.SheetInfo_SCC == null)
                return false;

            // Holds one fresh copy of each code grid per SheetInfo_SCC entry. The digit edits for
            // one entry's HstartIdx/HendIdx therefore never reach another entry's copy or the
            // caller's arrays.
            System.Collections.Generic.List<int[,]> tempDanmenSCC = new System.Collections.Generic.List<int[,]>();
            System.Collections.Generic.List<int[,]> tempDanmenSCC_L = new System.Collections.Generic.List<int[,]>();
            System.Collections.Generic.List<int[,]> tempDanmenSCC_R = new System.Collections.Generic.List<int[,]>();

            for (int i = 0; i < Common.SheetInfo_SCC.Count; i++)
            {
                // Copies are sized from DanmenTypeList but filled over drawlist's bounds, so any
                // cells beyond drawlist's extent stay 0.
                tempDanmenSCC.Add(new int[DanmenTypeList.GetUpperBound(0) + 1, DanmenTypeList.GetUpperBound(1) + 1]);
                tempDanmenSCC_L.Add(new int[DanmenTypeList.GetUpperBound(0) + 1, DanmenTypeList.GetUpperBound(1) + 1]);
                tempDanmenSCC_R.Add(new int[DanmenTypeList.GetUpperBound(0) + 1, DanmenTypeList.GetUpperBound(1) + 1]);

                for (int y = 0; y <= drawlist.GetUpperBound(1); y++)
                {
                    for (int x = 0; x <= drawlist.GetUpperBound(0); x++)
                    {
                        tempDanmenSCC[i][x, y] = DanmenTypeList[x, y];
                        tempDanmenSCC_L[i][x, y] = DanmenTypeList_L[x, y];
                        tempDanmenSCC_R[i][x, y] = DanmenTypeList_R[x, y];
                    }
                }
            }

            // Edit pass: for each code of the right length, position 1 of the last two digits
            // becomes '2' at HstartIdx and position 2 becomes '2' at HendIdx.
            for (int k = 0; k < Common.SheetInfo_SCC.Count; k++)
            {
                for (int y = 0; y <= drawlist.GetUpperBound(1); y++)
                {
                    for (int x = 0; x <= drawlist.GetUpperBound(0); x++)
                    {
                        // Cells without an element keep their copied codes as they are.
                        if (drawlist[x, y] == null) continue;

                        // Only codes whose string form is three characters long, such as 111, are
                        // edited; the 0 in empty cells is skipped.
                        if (tempDanmenSCC[k][x, y].ToString().Length == 3)
                        {
                            // This continue leaves the whole cell, so its _L and _R codes also
                            // stay unedited for this entry.
                            if (SCNPData.OptionFlag3 && !Common.SheetInfo_SCC[k].SugataSCC)
                                continue;

                            if (Common.SheetInfo_SCC[k].HstartIdx == x)
                            {
                                string st = tempDanmenSCC[k][x, y].ToString();
                                // Replaces index 1 with '2' and parses back, e.g. 111 becomes 121.
                                st = st.Remove(1, 1).Insert(1, "2");
                                tempDanmenSCC[k][x, y] = int.Parse(st);
                            }

                            if (Common.SheetInfo_SCC[k].HendIdx == x)
                            {
                                string st = tempDanmenSCC[k][x, y].ToString();
                                // Index 2 becomes '2', e.g. 111 becomes 112, or 121 becomes 122
                                // when HstartIdx and HendIdx are the same column.
                                st = st.Remove(2, 1).Insert(2, "2");
                                tempDanmenSCC[k][x, y] = int.Parse(st);
                            }
                        }

                        // Side grids use four-character codes, so the edits move one position
                        // later, to indices 2 and 3. A continue here also skips the _R block for
                        // this cell.
                        if (tempDanmenSCC_L[k][x, y].ToString().Length == 4)
                        {
                            if (SCNPData.OptionFlag3 && !Common.SheetInfo_SCC[k].SugataSCC)
                                continue;

                            if (Common.SheetInfo_SCC[k].HstartIdx == x)
                            {
                                string st = tempDanmenSCC_L[k][x, y].ToString();
                                st = st.Remove(2, 1).Insert(2, "2");
                                tempDanmenSCC_L[k][x, y] = int.Parse(st);
                            }

                            if (Common.SheetInfo_SCC[k].HendIdx == x)
                            {
                                string st = tempDanmenSCC_L[k][x, y].ToString();
                                st = st.Remove(3, 1).Insert(3, "2");
                                tempDanmenSCC_L[k][x, y] = int.Parse(st);
                            }
                        }

                        // Same edit as the _L grid, applied to the _R copy.
                        if (tempDanmenSCC_R[k][x, y].ToString().Length == 4)
                        {
                            if (SCNPData.OptionFlag3 && !Common.SheetInfo_SCC[k].SugataSCC)
                                continue;

                            if (Common.SheetInfo_SCC[k].HstartIdx == x)
                            {
                                string st = tempDanmenSCC_R[k][x, y].ToString();
                                st = st.Remove(2, 1).Insert(2, "2");
                                tempDanmenSCC_R[k][x, y] = int.Parse(st);
                            }

                            if (Common.SheetInfo_SCC[k].HendIdx == x)
                            {
                                string st = tempDanmenSCC_R[k][x, y].ToString();
                                st = st.Remove(3, 1).Insert(3, "2");
                                tempDanmenSCC_R[k][x, y] = int.Parse(st);
                            }
                        }
                    }
                }
            }

            // Copies the edited digits into Info's Same_* flags: '1' sets a flag and any other
            // digit clears it, so a forced '2' clears it. Because k is the outer loop, a later
            // SheetInfo_SCC entry overwrites the flags written for an earlier one.
            for (int k = 0; k < Common.SheetInfo_SCC.Count; k++)
            {
                for (int x = drawlist.GetUpperBound(0); x >= 0; x--)
                {
                    for (int y = 0; y <= drawlist.GetUpperBound(1); y++)
                    {
                        if (drawlist[x, y] == null) continue;

                        for (int infox = 0; infox < Info.Count; infox++)
                        {
                            // A cell's Info entry must match both the element id and RowInd equal
                            // to the cell's x.
                            if (Info[infox].eID != drawlist[x, y]) continue;
                            if (Info[infox].RowInd != x) continue;

                            Common.Infostruct a = Info[infox];

                            // The main code's indices 1 and 2 feed Same_Top and Same_Bottom; the
                            // _L and _R codes use indices 2 and 3.
                            if (tempDanmenSCC[k][x, y].ToString().Length == 3)
                            {
                                if (tempDanmenSCC[k][x, y].ToString().Substring(1, 1) == "1") a.Same_Top = true; else a.Same_Top = false;
                                if (tempDanmenSCC[k][x, y].ToString().Substring(2, 1) == "1") a.Same_Bottom = true; else a.Same_Bottom = false;
                            }

                            if (tempDanmenSCC_L[k][x, y].ToString().Length == 4)
                            {
                                if (tempDanmenSCC_L[k][x, y].ToString().Substring(2, 1) == "1") a.Same_Top_L = true; else a.Same_Top_L = false;
                                if (tempDanmenSCC_L[k][x, y].ToString().Substring(3, 1) == "1") a.Same_Bottom_L = true; else a.Same_Bottom_L = false;
                            }

                            if (tempDanmenSCC_R[k][x, y].ToString().Length == 4)
                            {
                                if (tempDanmenSCC_R[k][x, y].ToString().Substring(2, 1) == "1") a.Same_Top_R = true; else a.Same_Top_R = false;
                                if (tempDanmenSCC_R[k][x, y].ToString().Substring(3, 1) == "1") a.Same_Bottom_R = true; else a.Same_Bottom_R = false;
                            }

                            // The entry is copied out, changed and stored back, which is needed
                            // for the change to stick when Infostruct is a value type.
                            Info[infox] = a;
                            // Only the first matching Info entry is updated per cell.
                            break;
                        }
                    }
                }
            }

            // クリア
            for (int i = 0; i < Info.Count; i++)
            {
                // Clears these flags on every entry once, before any run is marked, because the
                // marking passes below only set flags to true. A midpoint found for one
                // SheetInfo_SCC entry is therefore not undone by another.
                Common.Infostruct a = Info[i];
                a.Draw_Sunpo_B = false;
                a.Draw_Sunpo_T = false;
                a.Draw_Sunpo_B_L = false;
                a.Draw_Sunpo_T_L = false;
                a.Draw_Sunpo_B_R = false;
                a.Draw_Sunpo_T_R = false;
                Info[i] = a;
            }

            for (int k = 0; k < Common.SheetInfo_SCC.Count; k++)
            {
                // Unlike the edit pass, this skip also requires LayoutDraw mode. In other modes
                // such an entry still builds runs from unedited digits, and the x == HendIdx and x
                // == HstartIdx tests below then close the runs at the range ends.
                if (SCNPData.OptionFlag3 && Common.ComandMode == Common.CommandType.LayoutDraw && !Common.SheetInfo_SCC[k].SugataSCC)
                    continue;

                for (int y = 0; y <= drawlist.GetUpperBound(1); y++)
                {
                    // Start and end positions of the runs along x in this y column: x is a cell's
                    // low edge, x + 0.5 its middle and x + 1 its high edge.
                    System.Collections.Generic.List<double> listx_start = new System.Collections.Generic.List<double>();
                    System.Collections.Generic.List<double> listx_end = new System.Collections.Generic.List<double>();

                    // Scans from HendIdx up to HstartIdx inclusive, so no runs are built if
                    // HendIdx is greater. Unlike the earlier passes, this scan does not skip cells
                    // whose drawlist entry is null.
                    for (int x = Common.SheetInfo_SCC[k].HendIdx; x <= Common.SheetInfo_SCC[k].HstartIdx; x++)
                    {
                        if (tempDanmenSCC[k][x, y].ToString().Length == 3)
                        {
                            // First digit '1' makes the whole cell part of one run. For example,
                            // with HendIdx 3, HstartIdx 5 and codes 112, 111, 121, one start is
                            // added at 3 and one end at 6.
                            if (tempDanmenSCC[k][x, y].ToString().Substring(0, 1) == "1")
                            {
                                if (tempDanmenSCC[k][x, y].ToString().Substring(2, 1) == "2" || x == Common.SheetInfo_SCC[k].HendIdx) listx_start.Add(x);
                                if (tempDanmenSCC[k][x, y].ToString().Substring(1, 1) == "2" || x == Common.SheetInfo_SCC[k].HstartIdx) listx_end.Add(x + 1);
                            }
                            else
                            {
                                // Any other first digit splits the cell at its middle: a run
                                // always ends at x + 0.5 and another starts there. For example,
                                // 212 at x = 3 followed by 121 at x = 4 gives the runs 3 to 3.5
                                // and 3.5 to 5.
                                if (tempDanmenSCC[k][x, y].ToString().Substring(2, 1) == "2" || x == Common.SheetInfo_SCC[k].HendIdx) listx_start.Add(x);
                                listx_end.Add(x + 0.5);
                                listx_start.Add(x + 0.5);
                                if (tempDanmenSCC[k][x, y].ToString().Substring(1, 1) == "2" || x == Common.SheetInfo_SCC[k].HstartIdx) listx_end.Add(x + 1);
                            }
                        }
                    }

                    // _L runs are built as above with each digit index one position later: index 1
                    // selects a whole or split cell, index 3 opens a run and index 2 closes it.
                    System.Collections.Generic.List<double> listy_start = new System.Collections.Generic.List<double>();
                    System.Collections.Generic.List<double> listy_end = new System.Collections.Generic.List<double>();

                    for (int x = Common.SheetInfo_SCC[k].HendIdx; x <= Common.SheetInfo_SCC[k].HstartIdx; x++)
                    {
                        if (tempDanmenSCC_L[k][x, y].ToString().Length == 4)
                        {
                            if (tempDanmenSCC_L[k][x, y].ToString().Substring(1, 1) == "1")
                            {
                                if (tempDanmenSCC_L[k][x, y].ToString().Substring(3, 1) == "2" || x == Common.SheetInfo_SCC[k].HendIdx) listy_start.Add(x);
                                if (tempDanmenSCC_L[k][x, y].ToString().Substring(2, 1) == "2" || x == Common.SheetInfo_SCC[k].HstartIdx) listy_end.Add(x + 1);
                            }
                            else
                            {
                                if (tempDanmenSCC_L[k][x, y].ToString().Substring(3, 1) == "2" || x == Common.SheetInfo_SCC[k].HendIdx) listy_start.Add(x);
                                listy_end.Add(x + 0.5);
                                listy_start.Add(x + 0.5);
                                if (tempDanmenSCC_L[k][x, y].ToString().Substring(2, 1) == "2" || x == Common.SheetInfo_SCC[k].HstartIdx) listy_end.Add(x + 1);
                            }
                        }
                    }

                    // _R runs are built the same way as the _L ones.
                    System.Collections.Generic.List<double> listz_start = new System.Collections.Generic.List<double>();
                    System.Collections.Generic.List<double> listz_end = new System.Collections.Generic.List<double>();

                    for (int x = Common.SheetInfo_SCC[k].HendIdx; x <= Common.SheetInfo_SCC[k].HstartIdx; x++)
                    {
                        if (tempDanmenSCC_R[k][x, y].ToString().Length == 4)
                        {
                            if (tempDanmenSCC_R[k][x, y].ToString().Substring(1, 1) == "1")
                            {
                                if (tempDanmenSCC_R[k][x, y].ToString().Substring(3, 1) == "2" || x == Common.SheetInfo_SCC[k].HendIdx) listz_start.Add(x);
                                if (tempDanmenSCC_R[k][x, y].ToString().Substring(2, 1) == "2" || x == Common.SheetInfo_SCC[k].HstartIdx) listz_end.Add(x + 1);
                            }
                            else
                            {
                                if (tempDanmenSCC_R[k][x, y].ToString().Substring(3, 1) == "2" || x == Common.SheetInfo_SCC[k].HendIdx) listz_start.Add(x);
                                listz_end.Add(x + 0.5);
                                listz_start.Add(x + 0.5);
                                if (tempDanmenSCC_R[k][x, y].ToString().Substring(2, 1) == "2" || x == Common.SheetInfo_SCC[k].HstartIdx) listz_end.Add(x + 1);
                            }
                        }
                    }

                    // Starts and ends are paired by list index, start i with end i. The loop count
                    // follows the start list, so the end list must have at least as many entries.
                    for (int i = 0; i < listx_start.Count; i++)
                    {
                        for (int x = Common.SheetInfo_SCC[k].HendIdx; x <= Common.SheetInfo_SCC[k].HstartIdx; x++)
                        {
                            if (drawlist[x, y] == null) continue;

                            for (int infox = 0; infox < Info.Count; infox++)
                            {
                                // There is no break here, so every Info entry with this element id
                                // and RowInd is marked, not just the first.
                                if (Info[infox].eID != drawlist[x, y]) continue;
                                if (Info[infox].RowInd != x) continue;
                                if (tempDanmenSCC[k][x, y].ToString().Length != 3) continue;

                                if (tempDanmenSCC[k][x, y].ToString().Substring(0, 1) == "1")
                                {
                                    // The run's middle cell: the sum is truncated to int before
                                    // integer division by 2. For example, 3 to 6 gives 9 / 2 = 4,
                                    // 3 to 3.5 gives 6 / 2 = 3, and 3.5 to 5 gives 8 / 2 = 4.
                                    if ((int)(listx_start[i] + listx_end[i]) / 2 == x)
                                    {
                                        Common.Infostruct a = Info[infox];
                                        a.Draw_Sunpo_B = true;
                                        a.Draw_Sunpo_T = true;
                                        Info[infox] = a;
                                    }
                                }
                                else
                                {
                                    // A split cell at the middle gets T only if its index 1 is '2'
                                    // and B only if its index 2 is '2'; otherwise that run marks
                                    // nothing.
                                    if ((int)(listx_start[i] + listx_end[i]) / 2 == x)
                                    {
                                        if (tempDanmenSCC[k][x, y].ToString().Substring(1, 1) == "2")
                                        {
                                            Common.Infostruct a = Info[infox];
                                            a.Draw_Sunpo_T = true;
                                            Info[infox] = a;
                                        }
                                        if (tempDanmenSCC[k][x, y].ToString().Substring(2, 1) == "2")
                                        {
                                            Common.Infostruct a = Info[infox];
                                            a.Draw_Sunpo_B = true;
                                            Info[infox] = a;
                                        }
                                    }
                                }
                            }
                        }
                    }

                    // The _L runs mark the _L flags the same way, reading index 1 for the cell
                    // kind and indices 2 and 3 for T and B.
                    for (int i = 0; i < listy_start.Count; i++)
                    {
                        for (int x = Common.SheetInfo_SCC[k].HendIdx; x <= Common.SheetInfo_SCC[k].HstartIdx; x++)
                        {
                            if (drawlist[x, y] == null) continue;

                            for (int infox = 0; infox < Info.Count; infox++)
                            {
                                if (Info[infox].eID != drawlist[x, y]) continue;
                                if (Info[infox].RowInd != x) continue;
                                if (tempDanmenSCC_L[k][x, y].ToString().Length != 4) continue;

                                if (tempDanmenSCC_L[k][x, y].ToString().Substring(1, 1) == "1")
                                {
                                    if ((int)(listy_start[i] + listy_end[i]) / 2 == x)
                                    {
                                        Common.Infostruct a = Info[infox];
                                        a.Draw_Sunpo_B_L = true;
                                        a.Draw_Sunpo_T_L = true;
                                        Info[infox] = a;
                                    }
                                }
                                else
                                {
                                    if ((int)(listy_start[i] + listy_end[i]) / 2 == x)
                                    {
                                        if (tempDanmenSCC_L[k][x, y].ToString().Substring(2, 1) == "2")
                                        {
                                            Common.Infostruct a = Info[infox];
                                            a.Draw_Sunpo_T_L = true;
                                            Info[infox] = a;
                                        }
                                        if (tempDanmenSCC_L[k][x, y].ToString().Substring(3, 1) == "2")
                                        {
                                            Common.Infostruct a = Info[infox];
                                            a.Draw_Sunpo_B_L = true;
                                            Info[infox] = a;
                                        }
                                    }
                                }
                            }
                        }
                    }

                    // The _R runs mark the _R flags with the same digit positions as _L.
                    for (int i = 0; i < listz_start.Count; i++)
                    {
                        for (int x = Common.SheetInfo_SCC[k].HendIdx; x <= Common.SheetInfo_SCC[k].HstartIdx; x++)
                        {
                            if (drawlist[x, y] == null) continue;

                            for (int infox = 0; infox < Info.Count; infox++)
                            {
                                if (Info[infox].eID != drawlist[x, y]) continue;
                                if (Info[infox].RowInd != x) continue;
                                if (tempDanmenSCC_R[k][x, y].ToString().Length != 4) continue;

                                if (tempDanmenSCC_R[k][x, y].ToString().Substring(1, 1) == "1")
                                {
                                    if ((int)(listz_start[i] + listz_end[i]) / 2 == x)
                                    {
                                        Common.Infostruct a = Info[infox];
                                        a.Draw_Sunpo_B_R = true;
                                        a.Draw_Sunpo_T_R = true;
                                        Info[infox] = a;
                                    }
                                }
                                else
                                {
                                    if ((int)(listz_start[i] + listz_end[i]) / 2 == x)
                                    {
                                        if (tempDanmenSCC_R[k][x, y].ToString().Substring(2, 1) == "2")
                                        {
                                            Common.Infostruct a = Info[infox];
                                            a.Draw_Sunpo_T_R = true;
                                            Info[infox] = a;
                                        }
                                        if (tempDanmenSCC_R[k][x, y].ToString().Substring(3, 1) == "2")
                                        {
                                            Common.Infostruct a = Info[infox];
                                            a.Draw_Sunpo_B_R = true;
                                            Info[infox] = a;
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }

            // True means Info was rewritten here; false comes only from the gate at the top.
            return true;
        }
    }
}
