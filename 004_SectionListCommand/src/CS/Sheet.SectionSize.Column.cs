/*
 * Computes the drawn size of every column cell in a section-list grid and records how each cell's
 * section compares with the cells above and below it. Set_Danmen_Size_Col walks drawlist from its
 * highest row index down and finds the Info entry for each filled cell. It collects the upper
 * neighbour, and for the steel-column category also the lower one, then passes them to
 * Check_Param_Col, plus Check_Param_Col2 for RCST entries. The results are written back into Info,
 * into the neighbour entries, into the SheetRowInfo heights and flags, into the Width array and
 * into the three DanmenType grids. A category-specific pass then fills shared state on Common,
 * such as steel dimension strings, RCST column widths, CFT flags and, when SameFL is 2, the cells
 * that get dimension labels.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics.CodeAnalysis;
using System.Linq;

using Autodesk.Revit.DB;

namespace SectionListCommand.CS;

internal partial class Sheet
{
    #region 柱関連

    /// <summary>
    /// 断面リストを作成するための情報を取得する
    /// </summary>
    [SuppressMessage( "Microsoft.Maintainability", "CA1502:AvoidExcessiveComplexity", Justification = "<保留中>" )]
    internal static bool Set_Danmen_Size_Col
    (
        string category,
        ref List<Common.Infostruct> Info,
        ref Common.SheetRowInfo[] SheetRowInfo,
        ref double[] Width,
        ref ElementId[,] drawlist,
        ref int[,] drawlist_InfoInd,
        Common.DrawSettingStruct set,
        Document doc,
        ref int[,] DanmenTypeList,
        ref int[,] DanmenTypeList_L,
        ref int[,] DanmenTypeList_R
    )
    {
        // The start time feeds only the optional timing report at the end of the method.
        var StartTime_SetDanmenSizeCol = DateTime.Now;

        // These four sizes are declared once for the whole method, not per cell. Check_Param_Col
        // (and Check_Param_Col2 for RCST) fill them through ref. The code after the pass loop then
        // rescales them in place before merging them into the row heights and column widths.
        double width = 0;
        double width_left = 0;
        double width_right = 0;
        double height = 0;
        bool IsTypicalfloor;
        // Parameter structs for the current element (FprCol), the upper neighbour (FUprCol) and
        // the lower neighbour (FDprCol). All three are replaced with fresh instances at the start
        // of every cell.
        var FprCol = new Common.FamilyParamerterStruct_Col();
        var FUprCol = new Common.FamilyParamerterStruct_Col();
        var FDprCol = new Common.FamilyParamerterStruct_Col();
        // JudgeLevel is chosen per pass and handed to Check_Param_Col and Check_Param_Col2. At
        // level 2 the upper-floor rebar comparison is skipped.
        int JudgeLevel;
        // DanmenType is read later as a string of digits, and only a three-digit value is decoded.
        // DanmenType_L and DanmenType_R are decoded only when they have four digits.
        int DanmenType;
        int DanmenType_L;
        int DanmenType_R;
        bool Same_TB_flg;
        bool Same_TB_flg_L;
        bool Same_TB_flg_R;
        var Info_D = new Common.Infostruct();
        var Info_U = new Common.Infostruct();
        // prID and nxID are the lower and upper neighbour elements for the current pass. nxElement
        // is the element being checked: eID in the first pass, eID2 in the second.
        ElementId prID;
        ElementId nxID;
        ElementId nxElement;
        // One entry per drawlist column. These four arrays start at the extremes set in the loop
        // below, and only the steel-column category formats them into Common.Sunpo_SCC_A and
        // Sunpo_SCC_B.
        var SkettedHeight = new double[drawlist.GetUpperBound( 1 ) + 1];
        var SkettedHeight_U_D = new double[drawlist.GetUpperBound( 1 ) + 1];
        var SkettedHeight_D = new double[drawlist.GetUpperBound( 1 ) + 1];
        var SkettedHeight_U = new double[drawlist.GetUpperBound( 1 ) + 1];
        // Each column's SteelDimension slot is passed by ref, so every call for that column writes
        // into the same element. For the steel category the whole array is published as
        // Common.Sunpo_SCC.
        var SunpoSCC = new Common.SteelDimension[drawlist.GetUpperBound( 1 ) + 1];
        bool ExistRecStel = false;
        bool IsRCST = false;
        // Per-column CFT flags. The whole array goes to every Check_Param_Col and Check_Param_Col2
        // call together with colInd, and it is copied to Common for the steel category.
        bool[] CFT_Exist_SCC = new bool[drawlist.GetUpperBound( 1 ) + 1];
        Common.Infostruct tInfoValue;

        // Clears the four row flags before the cell loop. The loop only ever sets these flags to
        // true, so this reset is the only way a row can end up false.
        foreach ( var rowInd in Enumerable.Range( 0, drawlist.GetUpperBound( 0 ) + 1 ).Reverse() )
        {
            SheetRowInfo[rowInd].SetContainsSRC( false );
            SheetRowInfo[rowInd].SetContainsS( false );
            SheetRowInfo[rowInd].SetHasDifferentSection( false );
            SheetRowInfo[rowInd].SetHasPanel( false );
        }

        // Starting values per column: the plain and _D heights start at double.MinValue, and the
        // _U_D and _U heights start at double.MaxValue.
        for ( int colInd = 0; colInd <= drawlist.GetUpperBound( 1 ); colInd++ )
        {
            SkettedHeight[colInd] = double.MinValue;
            SkettedHeight_U_D[colInd] = double.MaxValue;
            SkettedHeight_D[colInd] = double.MinValue;
            SkettedHeight_U[colInd] = double.MaxValue;
            CFT_Exist_SCC[colInd] = false;
        }

        // Counts the filled cells so the progress gauge can be sized. The same pass zeroes
        // DanmenTypeList for every cell, including empty ones, so empty cells read as "0" later
        // and fail every digit-length check.
        var maxLength = 0;

        foreach ( int rowInd in
                Enumerable.Range( 0, drawlist.GetUpperBound( 0 ) + 1 ).Reverse().Select( x => x ) )
        {
            foreach ( int colInd in Enumerable.Range( 0, drawlist.GetUpperBound( 1 ) + 1 ) )
            {
                DanmenTypeList[rowInd, colInd] = 0;
                if ( drawlist[rowInd, colInd] != null )
                {
                    maxLength++;
                }
            }
        }

        // The gauge total is the number of non-null cells. DecGuage is called once for each cell
        // that has a matching Info entry.
        Common.SetGuage( "柱断面サイズ計算中", maxLength );
        // Main pass: rows go from the highest index down and columns go left to right. Because of
        // this order, the upper neighbour (rowInd + 1) of a cell has always been visited before
        // the cell itself. The row-level selections at the end of each row run after all of that
        // row's cells.
        foreach ( int rowInd in
            Enumerable.Range( 0, drawlist.GetUpperBound( 0 ) + 1 ).Reverse().Select( x => x ) )
        {
            foreach ( int colInd in Enumerable.Range( 0, drawlist.GetUpperBound( 1 ) + 1 ) )
            {
                if ( drawlist[rowInd, colInd] != null )
                {
                    // Linear search for the Info entry whose element id and row both match this
                    // cell, and the first match wins. If nothing matches, the cell is skipped: it
                    // adds no size, and its DanmenTypeList value stays 0.
                    var infoIndex = 0;
                    while ( infoIndex < Info.Count
                            && ! ( Info[infoIndex].eID == drawlist[rowInd, colInd] && Info[infoIndex].RowInd == rowInd ) )
                    {
                        infoIndex++;
                    }

                    if ( infoIndex < Info.Count )
                    {
                        Common.DecGuage( "柱断面サイズ計算中 " );

                        // SRC and S flags only turn on here, so a row is marked if any one of its
                        // cells is of that kind.
                        if ( Info[infoIndex].IsSRCColumn() )
                        {
                            SheetRowInfo[rowInd].SetContainsSRC( true );
                        }

                        if ( Info[infoIndex].IsSteelColumn() )
                        {
                            SheetRowInfo[rowInd].SetContainsS( true );
                        }

                        // Fresh parameter and neighbour structs per cell, so data read for the
                        // previous cell cannot leak into this one.
                        FprCol = new();
                        FUprCol = new();
                        FDprCol = new();
                        Info_U = new();
                        Info_D = new();
                        // tInfoValue collects this cell's results and is written back to Info at
                        // the end of the cell. The two Same flags are cleared first so each cell
                        // recomputes them.
                        tInfoValue = Info[infoIndex];
                        tInfoValue.Same_TB = false;
                        tInfoValue.Same_U = false;
                        prID = null;
                        nxID = null;
                        IsTypicalfloor = false;
                        Same_TB_flg = false;
                        Same_TB_flg_L = false;
                        Same_TB_flg_R = false;

                        // 111 is the starting section type. A value of 0 for the left and right
                        // types means they were not computed, and the four-digit decoding later
                        // skips them.
                        DanmenType = 111;

                        DanmenType_L = 0;

                        DanmenType_R = 0;

                        int ColumnCount;

                        // Two passes are made only when both second ids exist and the entry is an
                        // SRC column. Example: an SRC entry with eID2 and sID2 is checked once on
                        // eID and again on eID2. A non-SRC entry with both ids still gets a single
                        // pass.
                        if ( Info[infoIndex].eID2 == null || Info[infoIndex].sID2 == null )
                        {
                            ColumnCount = 1;
                        }
                        else if ( Info[infoIndex].IsSRCColumn() )
                            ColumnCount = 2;
                        else
                            ColumnCount = 1;

                        // k is the pass number. It is passed to both checkers and decides how the
                        // neighbours are looked up below.
                        for ( var k = 1; k <= ColumnCount; k++ )
                        {
                            if ( k == 1 )
                            {
                                // JudgeLevel for the first pass: 3 when a second id is missing, 1
                                // for two-pass columns and concrete columns, 2 otherwise. The
                                // second pass always uses 2.
                                if ( Info[infoIndex].eID2 == null || Info[infoIndex].sID2 == null )
                                {
                                    JudgeLevel = 3;
                                }
                                else if ( ColumnCount == 2 )
                                {
                                    JudgeLevel = 1;
                                }
                                else if ( Info[infoIndex].IsConcreteColumn() )
                                    JudgeLevel = 1;
                                else
                                {
                                    JudgeLevel = 2;
                                }

                                // The first pass checks the entry's primary element, and its
                                // neighbours are taken straight from drawlist.
                                nxElement = Info[infoIndex].eID;

                                // The highest row index has nothing above it, so nxID stays null.
                                // The lower neighbour is read from rowInd - 1 only for steel
                                // columns, and only when there is a row below.
                                if ( rowInd == drawlist.GetUpperBound( 0 ) ) //最大値なら
                                {
                                    nxID = null;
                                    if ( category == Texts.Category_SCC && rowInd > 0 )
                                    {
                                        // Only steel columns compare against the floor below. For
                                        // the other categories, and for a single row, prID stays
                                        // null, so nothing is written back to the lower row.
                                        prID = drawlist[rowInd - 1, colInd];
                                        if ( prID != null )
                                        {
                                            // A negative drawlist_InfoInd marks a neighbour cell
                                            // that has no Info entry. The code then substitutes
                                            // blank structs, and the write-back after the passes
                                            // is skipped for that neighbour.
                                            if ( drawlist_InfoInd[rowInd - 1, colInd] >= 0 )
                                            {
                                                FDprCol = Info[drawlist_InfoInd[rowInd - 1, colInd]].ParamCol;
                                                Info_D = Info[drawlist_InfoInd[rowInd - 1, colInd]];
                                            }
                                            else
                                            {
                                                FDprCol = new();
                                                Info_D = new();
                                            }
                                        }
                                    }
                                    else
                                    {
                                        prID = null;
                                    }
                                }
                                else if ( rowInd == 0 )
                                {
                                    nxID = drawlist[rowInd + 1, colInd];
                                    if ( nxID != null )
                                    {
                                        if ( drawlist_InfoInd[rowInd + 1, colInd] >= 0 )
                                        {
                                            FUprCol = Info[drawlist_InfoInd[rowInd + 1, colInd]].ParamCol;
                                            Info_U = Info[drawlist_InfoInd[rowInd + 1, colInd]];
                                        }
                                        else
                                        {
                                            FUprCol = new();
                                            Info_U = new();
                                        }
                                    }

                                    prID = null;
                                }
                                else
                                {
                                    nxID = drawlist[rowInd + 1, colInd];
                                    if ( nxID != null )
                                    {
                                        if ( drawlist_InfoInd[rowInd + 1, colInd] >= 0 )
                                        {
                                            FUprCol = Info[drawlist_InfoInd[rowInd + 1, colInd]].ParamCol;
                                            Info_U = Info[drawlist_InfoInd[rowInd + 1, colInd]];
                                        }
                                        else
                                        {
                                            FUprCol = new();
                                            Info_U = new();
                                        }
                                    }

                                    if ( category == Texts.Category_SCC )
                                    {
                                        prID = drawlist[rowInd - 1, colInd];
                                        if ( prID != null )
                                        {
                                            if ( drawlist_InfoInd[rowInd - 1, colInd] >= 0 )
                                            {
                                                FDprCol = Info[drawlist_InfoInd[rowInd - 1, colInd]].ParamCol;
                                                Info_D = Info[drawlist_InfoInd[rowInd - 1, colInd]];
                                            }
                                            else
                                            {
                                                FDprCol = new();
                                                Info_D = new();
                                            }
                                        }
                                    }
                                    else
                                    {
                                        prID = null;
                                    }
                                }
                            }
                            else
                            {
                                // The second pass checks eID2. The neighbours' second elements are
                                // found through drawlist_InfoInd and their Info entries, not
                                // through drawlist, which holds only the primary ids.
                                nxElement = Info[infoIndex].eID2;

                                JudgeLevel = 2;
                                if ( rowInd == drawlist.GetUpperBound( 0 ) ) //最後の行では
                                {
                                    nxID = null;
                                    if ( category == Texts.Category_SCC && rowInd > 0 )
                                    {
                                        // A neighbour cell without an Info entry (negative index)
                                        // yields a null prID, so no lower-neighbour data is read.
                                        prID = drawlist_InfoInd[rowInd - 1, colInd] < 0
                                                ? null
                                                : Info[drawlist_InfoInd[rowInd - 1, colInd]].eID2;

                                        if ( prID != null )
                                        {
                                            if ( drawlist_InfoInd[rowInd - 1, colInd] >= 0 )
                                            {
                                                FDprCol = Info[drawlist_InfoInd[rowInd - 1, colInd]].ParamCol;
                                                Info_D = Info[drawlist_InfoInd[rowInd - 1, colInd]];
                                            }
                                            else
                                            {
                                                FDprCol = new();
                                                Info_D = new();
                                            }
                                        }
                                    }
                                    else
                                    {
                                        prID = null;
                                    }
                                }
                                else if ( rowInd == 0 )
                                {
                                    // Same rule for the upper neighbour: a negative index yields a
                                    // null nxID.
                                    nxID = drawlist_InfoInd[rowInd + 1, colInd] < 0
                                            ? null
                                            : Info[drawlist_InfoInd[rowInd + 1, colInd]].eID2;

                                    if ( nxID != null )
                                    {
                                        if ( drawlist_InfoInd[rowInd + 1, colInd] >= 0 )
                                        {
                                            FUprCol = Info[drawlist_InfoInd[rowInd + 1, colInd]].ParamCol;
                                            Info_U = Info[drawlist_InfoInd[rowInd + 1, colInd]];
                                        }
                                        else
                                        {
                                            FUprCol = new();
                                            Info_U = new();
                                        }
                                    }

                                    prID = null;
                                }
                                else
                                {
                                    nxID = drawlist_InfoInd[rowInd + 1, colInd] < 0
                                                ? null
                                                : Info[drawlist_InfoInd[rowInd + 1, colInd]].eID2;

                                    if ( nxID != null )
                                    {
                                        if ( drawlist_InfoInd[rowInd + 1, colInd] >= 0 )
                                        {
                                            FUprCol = Info[drawlist_InfoInd[rowInd + 1, colInd]].ParamCol;
                                            Info_U = Info[drawlist_InfoInd[rowInd + 1, colInd]];
                                        }
                                        else
                                        {
                                            FUprCol = new();
                                            Info_U = new();
                                        }
                                    }

                                    if ( category == Texts.Category_SCC )
                                    {
                                        prID = drawlist_InfoInd[rowInd - 1, colInd] < 0
                                                ? null
                                                : Info[drawlist_InfoInd[rowInd - 1, colInd]].eID2;

                                        if ( prID != null )
                                        {
                                            if ( drawlist_InfoInd[rowInd - 1, colInd] >= 0 )
                                            {
                                                FDprCol = Info[drawlist_InfoInd[rowInd - 1, colInd]].ParamCol;
                                                Info_D = Info[drawlist_InfoInd[rowInd - 1, colInd]];
                                            }
                                            else
                                            {
                                                FDprCol = new();
                                                Info_D = new();
                                            }
                                        }
                                    }
                                    else
                                    {
                                        prID = null;
                                    }
                                }
                            }

                            //データ格納
                            ExistRecStel = false;
                            IsRCST = false;
                            // Three routes are possible. The RCSS category takes precedence over
                            // the entry's StructKind, so an RCST entry in the RCSS category goes
                            // through the first branch.
                            if ( category == Texts.Category_RCSS )
                            {
                                ExistRecStel = true;
                                // RCSS passes the entry's pri, Wx, Wy, Hx and Hy values, and
                                // ExistRecStel is set to true.
                                Check_Param_Col( category,
                                    Info[infoIndex].Type,
                                    Info_U.Type,
                                    nxElement,
                                    nxID,
                                    prID,
                                    doc,
                                    ref IsTypicalfloor,
                                    ref DanmenType,
                                    ref Same_TB_flg,
                                    ref width_right,
                                    ref width_left,
                                    ref width,
                                    ref height,
                                    ref SunpoSCC[colInd],
                                    ref CFT_Exist_SCC,
                                    colInd,
                                    ref FprCol,
                                    ref FUprCol,
                                    ref FDprCol,
                                    JudgeLevel,
                                    k,
                                    Info[infoIndex].Fc,
                                    ExistRecStel,
                                    Info[infoIndex].pri,
                                    Info[infoIndex].Wx,
                                    Info[infoIndex].Wy,
                                    Info[infoIndex].Hx,
                                    Info[infoIndex].Hy,
                                    false );
                            }
                            else if ( Info[infoIndex].StructKind == "RCST" )
                            {
                                // RCST seeds four-digit left and right types, so the left/right
                                // decoding below applies to them. Check_Param_Col2 may then change
                                // them through ref.
                                DanmenType_L = 1111;
                                DanmenType_R = 2111;
                                IsRCST = true;
                                Check_Param_Col( category,
                                    Info[infoIndex].Type,
                                    Info_U.Type,
                                    nxElement,
                                    nxID,
                                    prID,
                                    doc,
                                    ref IsTypicalfloor,
                                    ref DanmenType,
                                    ref Same_TB_flg,
                                    ref width_right,
                                    ref width_left,
                                    ref width,
                                    ref height,
                                    ref SunpoSCC[colInd],
                                    ref CFT_Exist_SCC,
                                    colInd,
                                    ref FprCol,
                                    ref FUprCol,
                                    ref FDprCol,
                                    JudgeLevel,
                                    k,
                                    Info[infoIndex].Fc,
                                    ExistRecStel,
                                    Info[infoIndex].pri,
                                    Info[infoIndex].Wx,
                                    Info[infoIndex].Wy,
                                    Info[infoIndex].Hx,
                                    Info[infoIndex].Hy,
                                    IsRCST );

                                // Check_Param_Col2 runs after Check_Param_Col and works on the
                                // same parameter structs, size variables and Same_TB flag. It
                                // therefore sees, and can change, what the first call wrote.
                                Check_Param_Col2( Info[infoIndex].Type,
                                            Info_U.Type,
                                            nxElement,
                                            nxID,
                                            prID,
                                            doc,
                                            ref IsTypicalfloor,
                                            ref DanmenType_L,
                                            ref DanmenType_R,
                                            ref Same_TB_flg,
                                            ref Same_TB_flg_L,
                                            ref Same_TB_flg_R,
                                            ref width_right,
                                            ref width_left,
                                            ref width,
                                            ref height,
                                            ref SunpoSCC[colInd],
                                            ref CFT_Exist_SCC,
                                            colInd,
                                            ref FprCol,
                                            ref FUprCol,
                                            ref FDprCol,
                                            JudgeLevel,
                                            k,
                                            Info[infoIndex].Fc,
                                            Info[infoIndex].pri,
                                            Info[infoIndex].Wx,
                                            Info[infoIndex].Wy,
                                            Info[infoIndex].Hx,
                                            Info[infoIndex].Hy,
                                            IsRCST );
                            }
                            else
                            {
                                // Other entries pass an empty pri and zero section extras.
                                Check_Param_Col( category,
                                       Info[infoIndex].Type,
                                       Info_U.Type,
                                       nxElement,
                                       nxID,
                                       prID,
                                       doc,
                                       ref IsTypicalfloor,
                                       ref DanmenType,
                                       ref Same_TB_flg,
                                       ref width_right,
                                       ref width_left,
                                       ref width,
                                       ref height,
                                       ref SunpoSCC[colInd],
                                       ref CFT_Exist_SCC,
                                       colInd,
                                       ref FprCol,
                                       ref FUprCol,
                                       ref FDprCol,
                                       JudgeLevel,
                                       k,
                                       Info[infoIndex].Fc,
                                       ExistRecStel,
                                       "",
                                       0,
                                       0,
                                       0,
                                       0,
                                       false );
                                // The left type is the main type with a leading 1. Example:
                                // DanmenType 121 gives 1121, so Same_Top_L and Same_Bottom_L below
                                // repeat Same_Top and Same_Bottom. DanmenType_R keeps its 0 here,
                                // and the right-side flags are not decoded.
                                DanmenType_L = 1000 + DanmenType;
                            }

                            // Runs inside the pass loop, so for two-pass columns the flag is
                            // decided by the passes together.
                            if ( SCNPData.OptionFlag3 )
                            {
                                if ( category == Texts.Category_CCC || category == Texts.Category_RCSS )
                                {
                                    // The upper-floor rebar comparison is skipped at JudgeLevel 2.
                                    // For two-pass columns only the pass-1 result survives,
                                    // because pass 2 leaves it unchanged.
                                    if ( JudgeLevel != 2 )
                                    {
                                        tInfoValue.IsMoreRebarThanUpperFloor = IsMoreRebarThanUpperFloor( nxElement, //現在の要素
                                                                                                   nxID, //上の要素
                                                                                                   FprCol,
                                                                                                   FUprCol );
                                    }
                                    else if ( k == 1 )
                                    {
                                        tInfoValue.IsMoreRebarThanUpperFloor = false;
                                    }
                                }
                                else
                                {
                                    // Outside the column and RCSS categories the flag is always
                                    // cleared when OptionFlag3 is set.
                                    tInfoValue.IsMoreRebarThanUpperFloor = false;
                                }
                            }
                        }

                        // Row-level collection for OptionFlag3. Non-steel types contribute their
                        // Fc, and steel types contribute every joint level in FprCol. The row
                        // selections after the column loop choose from these values.
                        if ( SCNPData.OptionFlag3 )
                        {
                            if ( ! JudgeType.IsS_Column( Info[infoIndex].Type ) )
                            {
                                SheetRowInfo[rowInd].PushFc( Info[infoIndex].Fc );
                            }
                            else
                            {
                                foreach ( double jLvl in FprCol.JointLevelList )
                                {
                                    SheetRowInfo[rowInd].PushJointLevel( jLvl );
                                }
                            }

                            // The main rebar kind pushed is the first non-empty one of
                            // BMainRebarKind and TMainRebarKind. If both are empty, MainRebarKind
                            // is pushed as it is.
                            if ( FprCol.BMainRebarKind != string.Empty )
                            {
                                SheetRowInfo[rowInd].PushRebarKind_Main( FprCol.BMainRebarKind );
                            }
                            else if ( FprCol.TMainRebarKind != string.Empty )
                            {
                                SheetRowInfo[rowInd].PushRebarKind_Main( FprCol.TMainRebarKind );
                            }
                            else
                            {
                                SheetRowInfo[rowInd].PushRebarKind_Main( FprCol.MainRebarKind );
                            }

                            SheetRowInfo[rowInd].PushRebarKind_HoopOrStirrup( FprCol.HoopRebarKind );

                            // FprCol is reset per cell, not per pass, so for two-pass columns it
                            // holds what both checker calls left in it.
                            SheetRowInfo[rowInd].JudghHasPanel( FprCol );
                        }

                        // Parameter data that Check_Param_Col wrote into the neighbour structs is
                        // stored back into the neighbours' Info entries. prID and nxID are
                        // non-null only when the neighbour was looked up, and a neighbour cell
                        // with a negative drawlist_InfoInd has no Info entry to store into.
                        if ( prID != null && drawlist_InfoInd[rowInd - 1, colInd] >= 0 )
                        {
                            Info_D.ParamCol = FDprCol;
                            Info[drawlist_InfoInd[rowInd - 1, colInd]] = Info_D;
                        }

                        if ( nxID != null && drawlist_InfoInd[rowInd + 1, colInd] >= 0 )
                        {
                            Info_U.ParamCol = FUprCol;
                            Info[drawlist_InfoInd[rowInd + 1, colInd]] = Info_U;
                        }

                        // Same_TB_L and Same_TB_R can only become true through Check_Param_Col2.
                        // On the other routes they keep the false set at the start of the cell.
                        tInfoValue.ParamCol = FprCol;
                        tInfoValue.Same_U = IsTypicalfloor;
                        tInfoValue.Same_TB = Same_TB_flg;
                        tInfoValue.Same_TB_L = Same_TB_flg_L;
                        tInfoValue.Same_TB_R = Same_TB_flg_R;

                        // In normal command mode with OptionFlag2, a top/bottom difference is
                        // recorded on the row instead, and the entry itself is stored as Same_TB =
                        // true. The width doubling below also checks OptionFlag2, so such cells
                        // are not widened.
                        if ( SCNPData.OptionFlag2 && Common.ComandMode == Common.CommandType.NormalCommand )
                        {
                            if ( ! Same_TB_flg )
                            {
                                SheetRowInfo[rowInd].SetHasDifferentSection( true );
                            }

                            tInfoValue.Same_TB = true;
                        }

                        // For cylinder and P types, non-zero width_right and width_left replace
                        // width and height before scaling. width_right and width_left are still
                        // scaled on their own afterwards.
                        if ( JudgeType.IsColumn_Sylinder( Info[infoIndex].Type ) || JudgeType.IsP_Column( Info[infoIndex].Type ) )
                        {
                            if ( width_right != 0 )
                            {
                                width = width_right;
                            }

                            if ( width_left != 0 )
                            {
                                height = width_left;
                            }
                        }

                        // Each size is converted to sheet units: divided by set.Scale, plus
                        // SumpoLength_4 × 1.5 × a factor, rounded to one decimal. The factor is
                        // 3.2 for SRC and 3 for other types when Dim_Up is set, and 2.6 for SRC
                        // and 2.2 for other types when it is not. Example with Scale 50 and
                        // SumpoLength_4 = 4: a width of 800 becomes 16 + 13.2 = 29.2.
                        if ( set.Dim_Up )
                        {
                            if ( JudgeType.IsSRC( Info[infoIndex].Type ) )
                            {
                                width = Math.Round( width / set.Scale
                                                    + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 3.2, 1 );

                                height = Math.Round( height / set.Scale
                                                     + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 3.2, 1 );
                            }
                            else
                            {
                                width = Math.Round( width / set.Scale
                                                    + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 3, 1 );

                                height = Math.Round( height / set.Scale
                                                     + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 3, 1 );
                            }
                        }
                        else if ( JudgeType.IsSRC( Info[infoIndex].Type ) )
                        {
                            width = Math.Round( width / set.Scale
                                                + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 2.6, 1 );

                            height = Math.Round( height / set.Scale
                                                 + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 2.6, 1 );
                        }
                        else
                        {
                            width = Math.Round( width / set.Scale
                                                + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1 );

                            height = Math.Round( height / set.Scale
                                                 + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1 );
                        }


                        // The two side widths always use the 2.2 factor, whatever the type or the
                        // Dim_Up setting.
                        width_right = Math.Round( width_right / set.Scale
                                                  + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1 );
                        width_left = Math.Round( width_left / set.Scale
                                                 + Common.DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1 );

                        // When top and bottom differ in normal command mode without OptionFlag2,
                        // the column reserves both widths. Example: 29.2 + 20.0 gives 49.2. If
                        // OptionFlag3 or OptionFlag4 is on, this only happens outside the column
                        // category.
                        if ( ! Same_TB_flg && Common.ComandMode == Common.CommandType.NormalCommand && ! SCNPData.OptionFlag2 )
                        {
                            if ( ( ! SCNPData.OptionFlag3 && ! SCNPData.OptionFlag4 ) || category != Texts.Category_CCC )
                            {
                                width_right += width_left;
                            }
                        }

                        //追加項目の幅
                        if ( category == Texts.Category_CCC || category == Texts.Category_RCSS )
                        {
                            width_right += 12;
                            if ( SCNPData.OptionFlag3 )
                            {
                                if ( JudgeType.IsS_Column( Info[infoIndex].Type ) )
                                {
                                    width_right += 25;
                                }
                            }
                        }

                        // Enforces a minimum width when steel material is drawn. The minimum
                        // doubles under the same differing-section condition as above, except that
                        // here both the column and the RCSS categories are excluded under
                        // OptionFlag3 or OptionFlag4. Example: a minimum of 30 becomes 60.
                        if ( Common.DrawSteelMaterial )
                        {
                            var addWidthBy = 1;
                            if ( ! Same_TB_flg && Common.ComandMode == Common.CommandType.NormalCommand &&
                                 ! SCNPData.OptionFlag2 )
                            {
                                if ( ( ! SCNPData.OptionFlag3 && ! SCNPData.OptionFlag4 )
                                     || ( category != Texts.Category_CCC && category != Texts.Category_RCSS ) )
                                {
                                    addWidthBy = 2;
                                }
                            }

                            width_right = Math.Max( val1: width_right, val2: Common.MinimumSteelSectionWidth * addWidthBy );
                        }

                        // Row height is the largest scaled width or height of any cell in the row.
                        // Column width is the largest width_right of any cell in the column.
                        // Within this loop both values only grow.
                        SheetRowInfo[rowInd].SetHeight( Math.Max( val1: width, val2: SheetRowInfo[rowInd].height ) );
                        SheetRowInfo[rowInd].SetHeight( Math.Max( val1: height, val2: SheetRowInfo[rowInd].height ) );

                        Width[colInd] = Math.Max( val1: width_right, val2: Width[colInd] );

                        // Decodes the three-digit type: a second digit of 1 sets Same_Top and a
                        // third digit of 1 sets Same_Bottom. Example: 112 gives Same_Top true and
                        // Same_Bottom false. Values of any other length leave both fields as they
                        // were in the entry.
                        if ( DanmenType.ToString().Length == 3 )
                        {
                            if ( DanmenType.ToString()[1..2] == "1" )
                            {
                                tInfoValue.Same_Top = true;
                            }
                            else
                            {
                                tInfoValue.Same_Top = false;
                            }

                            if ( DanmenType.ToString()[2..3] == "1" )
                            {
                                tInfoValue.Same_Bottom = true;
                            }
                            else
                            {
                                tInfoValue.Same_Bottom = false;
                            }
                        }

                        // Four-digit left and right types are decoded from their third digit (top)
                        // and fourth digit (bottom). A value of 0 has one digit, so its flags are
                        // left unchanged.
                        if ( DanmenType_L.ToString().Length == 4 )
                        {
                            if ( DanmenType_L.ToString()[2..3] == "1" )
                            {
                                tInfoValue.Same_Top_L = true;
                            }
                            else
                            {
                                tInfoValue.Same_Top_L = false;
                            }

                            if ( DanmenType_L.ToString()[3..4] == "1" )
                            {
                                tInfoValue.Same_Bottom_L = true;
                            }
                            else
                            {
                                tInfoValue.Same_Bottom_L = false;
                            }
                        }

                        if ( DanmenType_R.ToString().Length == 4 )
                        {
                            if ( DanmenType_R.ToString()[2..3] == "1" )
                            {
                                tInfoValue.Same_Top_R = true;
                            }
                            else
                            {
                                tInfoValue.Same_Top_R = false;
                            }

                            if ( DanmenType_R.ToString()[3..4] == "1" )
                            {
                                tInfoValue.Same_Bottom_R = true;
                            }
                            else
                            {
                                tInfoValue.Same_Bottom_R = false;
                            }
                        }

                        // DanmenTypeList is stored for every matched cell. The left and right
                        // grids are stored only for steel columns under OptionFlag3; otherwise
                        // they keep whatever the caller passed in.
                        DanmenTypeList[rowInd, colInd] = DanmenType;
                        if ( SCNPData.OptionFlag3 && category == Texts.Category_SCC )
                        {
                            DanmenTypeList_L[rowInd, colInd] = DanmenType_L;
                            DanmenTypeList_R[rowInd, colInd] = DanmenType_R;
                        }

                        Info[infoIndex] = tInfoValue;
                    }
                }
            }

            // Runs once per row after every cell in it has pushed its values, so each row-level
            // choice sees the whole row.
            if ( SCNPData.OptionFlag3 )
            {
                SheetRowInfo[rowInd].SelectFc();
                SheetRowInfo[rowInd]
                            .SetStandardRebarKind_Main();
                SheetRowInfo[rowInd]
                            .SetStandardRebarKind_HoopOrStirrup();

                SheetRowInfo[rowInd].SelectJointLevel();
            }
        }


        // Steel-column category: publishes per-column results on Common and replaces the widths
        // and row heights with steel-list values.
        if ( category == Texts.Category_SCC )
        {
            Common.Sunpo_SCC = SunpoSCC;
            Common.Sunpo_SCC_A = new string[drawlist.GetUpperBound( 1 ) + 1];
            Common.Sunpo_SCC_B = new string[drawlist.GetUpperBound( 1 ) + 1];
            for ( int colInd = 0; colInd <= drawlist.GetUpperBound( 1 ); colInd++ )
            {
                string s1;
                // A label is a single number when both bounds are equal, and otherwise has the
                // form "low～high". Example: bounds 3 and 5 give "3～5".
                if ( SkettedHeight[colInd] == SkettedHeight_U_D[colInd] )
                {
                    s1 = SkettedHeight[colInd].ToString();
                }
                else
                {
                    s1 = SkettedHeight_U_D[colInd]
                              + "～" + SkettedHeight[colInd];
                }

                string s2;
                if ( SkettedHeight_D[colInd] == SkettedHeight_U[colInd] )
                {
                    s2 = SkettedHeight_D[colInd].ToString();
                }
                else
                {
                    s2 = SkettedHeight_U[colInd] + "～" + SkettedHeight_D[colInd];
                }

                Common.Sunpo_SCC_A[colInd] = s1;
                Common.Sunpo_SCC_B[colInd] = s2;
            }

            // Starts at 1, so row 0 keeps the height computed above. Every other row's computed
            // height is replaced by either Height_Level[ind] / Scale_Kai or the fixed H_Sunpo.
            // With SugataSCCWaku set, Height_Level needs an entry for every such row.
            for ( var ind = 1; ind < SheetRowInfo.Length; ind++ )
            {
                if ( set.SugataSCCWaku )
                {
                    SheetRowInfo[ind].SetHeight( Common.Height_Level[ind] / set.Scale_Kai );
                }
                else
                {
                    SheetRowInfo[ind].SetHeight( set.H_Sunpo );
                }
            }

            if ( SCNPData.OptionFlag3 )
            {
                // For each name in NameList_SCC, the column at that position gets width 95, or 190
                // if any Info entry with that name has StructKind "RCST". The result is also
                // copied into ExistRCST on every entry with that name.
                for ( int colInd = 0; colInd < Enumerable.Count<string>( Common.NameList_SCC ); colInd++ )
                {
                    var factor = 1.0;
                    var exists = false;
                    for ( var ind = 0; ind < Enumerable.Count<Common.Infostruct>( Info ); ind++ )
                    {
                        if ( Info[ind].Name == Common.NameList_SCC[colInd] && Info[ind].StructKind == "RCST" )
                        {
                            exists = true;

                            break;
                        }
                    }

                    for ( var ind = 0; ind < Enumerable.Count<Common.Infostruct>( Info ); ind++ )
                    {
                        if ( Info[ind].Name == Common.NameList_SCC[colInd] )
                        {
                            Info[ind].ExistRCST = exists;
                        }
                    }

                    if ( exists )
                    {
                        factor = 2;
                    }

                    Width[colInd] = 95 * factor;
                }

                // Rows are visited from the highest index down, so each column keeps the value
                // from the last matching entry visited, in the lowest filled row. That value is
                // the entry's index when its ParamCol.StructKind is "RCST", and 0 otherwise.
                Common.LastInfoIndex_RCST = new int[drawlist.GetUpperBound( 1 ) + 1];
                foreach ( int rowInd in
                            Enumerable.Range( 0, drawlist.GetUpperBound( 0 ) + 1 )
                                    .Reverse()
                                    .Select( x => x ) )
                {
                    foreach ( int colInd in Enumerable.Range( 0, drawlist.GetUpperBound( 1 ) + 1 ) )
                    {
                        if ( drawlist[rowInd, colInd] != null )
                        {
                            foreach ( int infoIndex in Enumerable.Range( 0, Info.Count ) )
                            {
                                if ( Info[infoIndex].eID == drawlist[rowInd, colInd]
                                         && Info[infoIndex].RowInd == rowInd )
                                {
                                    //最終位置を格納する
                                    if ( Info[infoIndex].ParamCol.StructKind == "RCST" )
                                    {
                                        Common.LastInfoIndex_RCST[colInd] = infoIndex;
                                    }
                                    else
                                    {
                                        Common.LastInfoIndex_RCST[colInd] = 0;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else
            {
                // Without OptionFlag3, every column gets the fixed steel section width.
                for ( int colInd = 0; colInd < Width.Length; colInd++ )
                {
                    Width[colInd] = Common.TekkotuDanmenSizeW;
                }
            }

            // Common gets a new array filled element by element from the local CFT flags, so it
            // does not share the local array.
            Common.CFT_Exist_SCC = new bool[drawlist.GetUpperBound( 1 ) + 1];
            for ( int colInd = 0; colInd <= drawlist.GetUpperBound( 1 ); colInd++ )
            {
                //CFTのフラグをセットする
                Common.CFT_Exist_SCC[colInd] = CFT_Exist_SCC[colInd];
            }

            // When SameFL is 2, each column's section types are scanned to choose the cells that
            // draw top and bottom dimension labels. exObs, exM_Ls and exM_Rs collect start
            // positions, and suObs, suM_Ls and suM_Rs collect end positions. Half-row positions
            // are added for types whose first digit is not 1.
            if ( set.SameFL == 2 )
            {
                for ( int colInd = 0; colInd <= drawlist.GetUpperBound( 1 ); colInd++ )
                {
                    List<double> exObs = new();
                    List<double> suObs = new();
                    List<double> exM_Ls = new();
                    List<double> suM_Ls = new();
                    List<double> exM_Rs = new();
                    List<double> suM_Rs = new();

                    for ( int rowInd = 0; rowInd <= drawlist.GetUpperBound( 0 ); rowInd++ )
                    {
                        // Only three-digit types are read, so empty cells (0) contribute nothing.
                        var S1 = DanmenTypeList[rowInd, colInd].ToString();
                        if ( S1.Length == 3 )
                        {
                            // With a first digit of 1, a third digit of 2 adds rowInd as a start,
                            // and a second digit of 2 adds rowInd + 1 as an end.
                            if ( S1[0..1] == "1" )
                            {
                                if ( S1[2..3] == "2" )
                                {
                                    exObs.Add( rowInd );
                                }

                                if ( S1[1..2] == "2" )
                                {
                                    suObs.Add( rowInd + 1 );
                                }
                            }
                            else
                            {
                                if ( S1[2..3] == "2" )
                                {
                                    exObs.Add( rowInd );
                                }

                                suObs.Add( rowInd + 0.5 );
                                exObs.Add( rowInd + 0.5 );
                                if ( S1[1..2] == "2" )
                                {
                                    suObs.Add( rowInd + 1 );
                                }
                            }
                        }

                        // The left grid is read the same way, using the second, third and fourth
                        // digits of a four-digit type.
                        var S2 = DanmenTypeList_L[rowInd, colInd].ToString();
                        if ( S2.Length == 4 )
                        {
                            if ( S2[1..2] == "1" )
                            {
                                if ( S2[3..4] == "2" )
                                {
                                    exM_Ls.Add( rowInd );
                                }

                                if ( S2[2..3] == "2" )
                                {
                                    suM_Ls.Add( rowInd + 1 );
                                }
                            }
                            else
                            {
                                if ( S2[3..4] == "2" )
                                {
                                    exM_Ls.Add( rowInd );
                                }

                                suM_Ls.Add( rowInd + 0.5 );
                                exM_Ls.Add( rowInd + 0.5 );
                                if ( S2[2..3] == "2" )
                                {
                                    suM_Ls.Add( rowInd + 1 );
                                }
                            }
                        }

                        // The right grid uses the same four-digit rule as the left one.
                        var S3 = DanmenTypeList_R[rowInd, colInd].ToString();
                        if ( S3.Length == 4 )
                        {
                            if ( S3[1..2] == "1" )
                            {
                                if ( S3[3..4] == "2" )
                                {
                                    exM_Rs.Add( rowInd );
                                }

                                if ( S3[2..3] == "2" )
                                {
                                    suM_Rs.Add( rowInd + 1 );
                                }
                            }
                            else
                            {
                                if ( S3[3..4] == "2" )
                                {
                                    exM_Rs.Add( rowInd );
                                }

                                suM_Rs.Add( rowInd + 0.5 );
                                exM_Rs.Add( rowInd + 0.5 );
                                if ( S3[2..3] == "2" )
                                {
                                    suM_Rs.Add( rowInd + 1 );
                                }
                            }
                        }
                    }

                    // Start and end are paired by list position. The sum is truncated to an int
                    // before the integer division by 2. Example: 3 + 4 gives 7 / 2 = 3, and 3.5 +
                    // 3.5 gives 7 / 2 = 3. Only the cell whose row equals that midpoint gets label
                    // flags.
                    foreach ( int ii in Enumerable.Range( 0, exObs.Count ) )
                    {
                        foreach ( int rowInd in Enumerable.Range( 0, drawlist.GetUpperBound( 0 ) + 1 ) )
                        {
                            if ( drawlist[rowInd, colInd] != null )
                            {
                                foreach ( int infoIndex in Enumerable.Range( 0, Info.Count ) )
                                {
                                    if ( Info[infoIndex].eID == drawlist[rowInd, colInd]
                                            && Info[infoIndex].RowInd == rowInd
                                            && DanmenTypeList[rowInd, colInd].ToString().Length == 3 )
                                    {
                                        // A first digit of 1 sets both label flags. Otherwise only
                                        // the side whose digit is 2 is flagged: the second digit
                                        // for top, the third for bottom.
                                        if ( DanmenTypeList[rowInd, colInd].ToString()[0..1] == "1" )
                                        {
                                            if ( ( int ) ( exObs[ii] + suObs[ii] ) / 2
                                                    == rowInd )
                                            {
                                                tInfoValue = Info[infoIndex];
                                                tInfoValue.Draw_Sunpo_B = true;
                                                tInfoValue.Draw_Sunpo_T = true;
                                                Info[infoIndex] = tInfoValue;
                                            }
                                        }
                                        else
                                        {
                                            if ( ( int ) ( exObs[ii] + suObs[ii] ) / 2
                                                    == rowInd )
                                            {
                                                if ( DanmenTypeList[rowInd, colInd].ToString()[1..2]
                                                        == "2" )
                                                {
                                                    tInfoValue = Info[infoIndex];
                                                    tInfoValue.Draw_Sunpo_T = true;
                                                    Info[infoIndex] = tInfoValue;
                                                }

                                                if ( DanmenTypeList[rowInd, colInd].ToString()[2..3]
                                                        == "2" )
                                                {
                                                    tInfoValue = Info[infoIndex];
                                                    tInfoValue.Draw_Sunpo_B = true;
                                                    Info[infoIndex] = tInfoValue;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }

                    // The same midpoint selection for the left side, reading the digits of
                    // DanmenTypeList_L and setting the _L label flags.
                    foreach ( int ii in Enumerable.Range( 0, exM_Ls.Count ) )
                    {
                        foreach ( int rowInd in Enumerable.Range( 0, drawlist.GetUpperBound( 0 ) + 1 ) )
                        {
                            if ( drawlist[rowInd, colInd] != null )
                            {
                                foreach ( int infoIndex in Enumerable.Range( 0, Info.Count ) )
                                {
                                    if ( Info[infoIndex].eID == drawlist[rowInd, colInd]
                                            && Info[infoIndex].RowInd == rowInd
                                            && DanmenTypeList_L[rowInd, colInd].ToString().Length == 4 )
                                    {
                                        if ( DanmenTypeList_L[rowInd, colInd].ToString()[1..2]
                                                == "1" )
                                        {
                                            if ( ( int ) ( exM_Ls[ii] + suM_Ls[ii] ) / 2
                                                    == rowInd )

                                            {
                                                tInfoValue = Info[infoIndex];
                                                tInfoValue.Draw_Sunpo_B_L = true;
                                                tInfoValue.Draw_Sunpo_T_L = true;
                                                Info[infoIndex] = tInfoValue;
                                            }
                                        }
                                        else
                                        {
                                            if ( ( int ) ( exM_Ls[ii] + suM_Ls[ii] ) / 2
                                                    == rowInd )
                                            {
                                                if ( DanmenTypeList_L[rowInd, colInd].ToString()[2..3]
                                                        == "2" )
                                                {
                                                    tInfoValue = Info[infoIndex];
                                                    tInfoValue.Draw_Sunpo_T_L = true;
                                                    Info[infoIndex] = tInfoValue;
                                                }

                                                if ( DanmenTypeList_L[rowInd, colInd].ToString()[3..4]
                                                        == "2" )
                                                {
                                                    tInfoValue = Info[infoIndex];
                                                    tInfoValue.Draw_Sunpo_B_L = true;
                                                    Info[infoIndex] = tInfoValue;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }

                    // The same midpoint selection for the right side, reading DanmenTypeList_R and
                    // setting the _R label flags.
                    foreach ( int ii in Enumerable.Range( 0, exM_Rs.Count ) )
                    {
                        foreach ( int rowInd in Enumerable.Range( 0, drawlist.GetUpperBound( 0 ) + 1 ) )
                        {
                            if ( drawlist[rowInd, colInd] != null )
                            {
                                foreach ( int infoIndex in Enumerable.Range( 0, Info.Count ) )
                                {
                                    if ( Info[infoIndex].eID == drawlist[rowInd, colInd]
                                            && Info[infoIndex].RowInd == rowInd
                                            && DanmenTypeList_R[rowInd, colInd].ToString().Length == 4 )
                                    {
                                        if ( DanmenTypeList_R[rowInd, colInd].ToString()[1..2]
                                                == "1" )
                                        {
                                            if ( ( int ) ( exM_Rs[ii] + suM_Rs[ii] ) / 2
                                                    == rowInd )

                                            {
                                                tInfoValue = Info[infoIndex];
                                                tInfoValue.Draw_Sunpo_B_R = true;
                                                tInfoValue.Draw_Sunpo_T_R = true;
                                                Info[infoIndex] = tInfoValue;
                                            }
                                        }
                                        else
                                        {
                                            if ( ( int ) ( exM_Rs[ii] + suM_Rs[ii] ) / 2
                                                    == rowInd )
                                            {
                                                if ( DanmenTypeList_R[rowInd, colInd].ToString()[2..3]
                                                        == "2" )
                                                {
                                                    tInfoValue = Info[infoIndex];
                                                    tInfoValue.Draw_Sunpo_T_R = true;
                                                    Info[infoIndex] = tInfoValue;
                                                }

                                                if ( DanmenTypeList_R[rowInd, colInd].ToString()[3..4]
                                                        == "2" )
                                                {
                                                    tInfoValue = Info[infoIndex];
                                                    tInfoValue.Draw_Sunpo_B_R = true;
                                                    Info[infoIndex] = tInfoValue;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }
        else if ( category == Texts.Category_CCC )
        {
            // Column category in normal command mode with OptionFlag2: SetTwoSectionColumn
            // receives Info, SheetRowInfo and both grids after all sizes are set, and may change
            // the last three through ref. The RCSS category has no post-processing here.
            if ( SCNPData.OptionFlag2 && Common.ComandMode == Common.CommandType.NormalCommand )
            {
                Common.SetTwoSectionColumn( Info, ref SheetRowInfo, ref drawlist, ref drawlist_InfoInd );
            }
        }


        // Elapsed time of the whole method. It is only reported when TestTimer is set.
        var ts1 = DateTime.Now - StartTime_SetDanmenSizeCol;
        if ( Common.TestTimer )
        {
            // Only the hours, minutes and seconds components are formatted, so whole days of
            // elapsed time do not appear.
            var strTimer2 = MainForm2.IntToStr2( ts1.Hours ) + "時間" + MainForm2.IntToStr2( ts1.Minutes ) + "分"
                                                           + MainForm2.IntToStr2( ts1.Seconds )
                                                           + "秒";

            // Matched against literal category strings. A category not listed here records no
            // timing.
            switch ( category )
            {
                case "柱":
                    Common.strSetDanmenSizeCol = $"SetDanmenSizeCol({category})：{strTimer2}";
                    break;
                case "鉄骨柱":
                    Common.strSetDanmenSizeCol_S = $"SetDanmenSizeCol({category})：{strTimer2}";
                    break;
                case "RCSS":
                    Common.strSetDanmenSizeCol_RCSS = $"SetDanmenSizeCol({category})：{strTimer2}";
                    break;
            }
        }

        // This is the method's only return, so the result is always true and callers cannot detect
        // failure from it.
        return true;
    }

    #endregion
}
