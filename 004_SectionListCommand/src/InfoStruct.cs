/*
 * Carries everything gathered about one structural element for the section list: element ids,
 * floor names and levels, section sizes, match flags with the floors above and below, grid names,
 * and girder and column parameter sets. The type checks turn the integer Type code, the name, or
 * BuzaiKind into yes/no answers, mostly by delegating to JudgeType. The end-type getters map the
 * stored integer codes to EdgeType. Clone gives a copy with its own parameter sets, and
 * SetTopParameterToBottom rewrites the column parameters so both ends use the top values.
 */
using System;
using System.Collections.Generic;

using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// A class, so instances are shared by reference. Use Clone when an independent copy is
        /// needed.
        /// </summary>
        public class Infostruct
        {
            
            internal ElementId eID;
            internal ElementId sID;
            internal List<ElementId> sIDList;

            internal ElementId eID2;
            internal ElementId sID2;

            internal string Kai1;
            internal string Kai2;
            /// <summary>
            /// Kai1/Kai2 and Level1/Level2 have the same element types as DrawElementInfo's
            /// ListKai1/ListKai2 and ListLevel1/ListLevel2.
            /// </summary>
            internal int Level1;
            internal int Level2;
            internal int RowInd;
            
                        
            internal string Name;
            internal string Name_SSS;
            internal string Name_Draw;
            internal int Type;
            internal string TypeName;
            internal double Dmax;

            internal bool Same_U;
            internal bool Same_D;

            internal bool Same_Top;
            internal bool Same_Bottom;
            internal bool Same_Top_L;
            internal bool Same_Bottom_L;
            internal bool Same_Top_R;
            internal bool Same_Bottom_R;

            internal bool Same_TB;
            internal bool Same_TB_L;
            internal bool Same_TB_R;

            internal bool Draw_Sunpo_T;
            internal bool Draw_Sunpo_B;
            internal int Same_LCR;
            internal bool Draw_Sunpo_T_L;
            internal bool Draw_Sunpo_B_L;
            internal bool Draw_Sunpo_T_R;
            internal bool Draw_Sunpo_B_R;

            
            internal bool IsMoreRebarThanUpperFloor;

            internal string Fc;
            internal string StructKind;
            internal string pri;

            internal double Wx;
            internal double Wy;
            internal double Hx;
            internal double Hy;

            internal bool ExistRCST;

            internal string PositionName1 = "";
            internal string PositionName2 = "";
            internal string PositionName3 = "";

            /// <summary>
            /// Not set up by the constructor, so its lists stay null until GridName.Init() runs.
            /// Because this is a field, calling Init on it changes the stored struct itself.
            /// </summary>
            internal GridNameStruct GridName;

            /// <summary>
            /// Both are created by the constructor, but they are writable fields, so they can later
            /// be replaced or set to null.
            /// </summary>
            internal FamilyParamerterStruct_Gir ParamGir;
            internal FamilyParamerterStruct_Col ParamCol;

            /// <summary>
            /// These four flags are stored fields. The IsXxx methods below compute their answers
            /// from Type and do not read or update them.
            /// </summary>
            internal bool isConcrete;
            internal bool isSteel;
            internal bool isSRC;
            internal bool isCFT;

            internal bool comparesTopAndBottom;
            internal double sectionHeightRC;
            internal double sectionWidthRC;
            internal double sectionHeightSteel;
            internal double sectionWidthSteel;

            /// <summary>
            /// 反転フラグ
            /// </summary>
            internal bool HantenFlg;

            /// <summary>
            /// Raw end-type codes for the start and end, converted by GetEdgeTypeS and
            /// GetEdgeTypeE.
            /// </summary>
            public int EdgeTypes_Inatance;
            public int EdgeTypee_Inatance;

            internal int DanNum;
            internal string BuzaiKind;
            internal double NemakiHeight;
            internal double TopHeight;
            internal double BottomHeight;
            internal double Rotation;
            internal bool HasDifferentNemakiHeight;
            internal bool HasDifferentNemakiHeight_Top;
            internal bool HasDifferentNemakiHeight_Bottom;
            internal double TopLevel;
            internal double TopLevel_Max;
            internal double TopLevel_Min;
            internal double BottomLevel;
            internal string FloorName = "1FL";

            internal bool Disp_Joint;
            internal bool HaveSidePL_S;
            internal bool HaveSidePL_E;

            internal Infostruct()
            {
                ParamGir = new FamilyParamerterStruct_Gir();
                ParamCol = new FamilyParamerterStruct_Col();
            }

            /// <summary>
            /// MemberwiseClone copies every field shallowly, then the two parameter sets are
            /// replaced with their own clones. sIDList, the lists inside GridName, and the
            /// ElementId objects stay shared, so adding to clone.sIDList also changes the
            /// original's list.
            /// </summary>
            public Infostruct Clone()
            {
                Infostruct info = (Infostruct)this.MemberwiseClone();
                info.ParamGir = this.ParamGir.Clone();
                info.ParamCol = this.ParamCol.Clone();
                return info;
            }

            internal bool IsConcreteColumn()
            {
                // Answers from the literal codes 1 and 2 directly instead of going through
                // JudgeType.
                if (this.Type == 1 || this.Type == 2)
                {
                    return true;
                }
                return false;
            }

            internal bool IsSteelColumn()
            {
                return SectionListCommand.CS.JudgeType.IsS_Column(this.Type);
            }

            internal bool IsSRCColumn()
            {
                // True when either the square or the cylinder SRC check accepts the code.
                if (SectionListCommand.CS.JudgeType.IsSRC_Column_Square(this.Type) ||
                    SectionListCommand.CS.JudgeType.IsSRC_Column_Sylinder(this.Type))
                {
                    return true;
                }
                return false;
            }

            internal bool IsRCColumn()
            {
                if (SectionListCommand.CS.JudgeType.IsRC_Column(this.Type))
                {
                    return true;
                }
                return false;
            }

            internal bool IsSteelGirder()
            {
                return SectionListCommand.CS.JudgeType.IsS_Girder(this.Type);
            }

            internal bool IsSRCGirder()
            {
                return SectionListCommand.CS.JudgeType.IsSRC_Girder(this.Type);
            }

            /// <summary>
            /// True when JudgeType does not classify the element as a steel girder and the
            /// upper-cased Name starts with "F" or "CF". For example, "fg1" becomes "FG1" and
            /// passes. A null Name throws.
            /// </summary>
            internal bool IsFoundationGirder()
            {
                if (!SectionListCommand.CS.JudgeType.IsS_Girder(this.Type))
                {
                    if (this.Name.ToUpper().StartsWith("F") || this.Name.ToUpper().StartsWith("CF"))
                    {
                        return true;
                    }
                }
                return false;
            }
            /// <summary>
            /// 耐火被覆かどうか
            /// </summary>
            /// <returns></returns>
            internal bool IsNemaki()
            {
                // True only when BuzaiKind equals one of the two values KouzouNemaki or
                // HogoNemaki.
                if (this.BuzaiKind == KouzouNemaki || this.BuzaiKind == HogoNemaki)
                {
                    return true;
                }
                return false;
            }
            /// <summary>
            /// Builds a fresh column parameter set in which each bottom (B...) field takes the
            /// matching top (T...) value and each top field keeps its value, then swaps it in.
            /// Fields not assigned here, such as SteelShape and ConcKindCFT, come from the newly
            /// constructed object, not the old one. Any other holder of the old ParamCol reference
            /// still sees the original values.
            /// </summary>
            internal void SetTopParameterToBottom()
            {
                FamilyParamerterStruct_Col ParamCol_Tmp = new FamilyParamerterStruct_Col();

                ParamCol_Tmp.BDy = this.ParamCol.TDy;
                ParamCol_Tmp.BDz = this.ParamCol.TDz;
                ParamCol_Tmp.BHoopKei = this.ParamCol.THoopKei;
                ParamCol_Tmp.BHoopKIGO = this.ParamCol.THoopKIGO;
                ParamCol_Tmp.BHoopnyNum = this.ParamCol.THoopnyNum;
                ParamCol_Tmp.BHoopnzNum = this.ParamCol.THoopnzNum;
                ParamCol_Tmp.BHoopPich = this.ParamCol.THoopPich;
                ParamCol_Tmp.BHoopStr = this.ParamCol.THoopStr;
                ParamCol_Tmp.BMainKei_F = this.ParamCol.TMainKei_F;
                ParamCol_Tmp.BMainKei_H = this.ParamCol.TMainKei_H;
                ParamCol_Tmp.BMainNum_F = this.ParamCol.TMainNum_F;
                ParamCol_Tmp.BMainNum_H = this.ParamCol.TMainNum_H;
                ParamCol_Tmp.BMainnyNum_F1 = this.ParamCol.TMainnyNum_F1;
                ParamCol_Tmp.BMainnyNum_F2 = this.ParamCol.TMainnyNum_F2;
                ParamCol_Tmp.BMainnyNum_H1 = this.ParamCol.TMainnyNum_H1;
                ParamCol_Tmp.BMainnyNum_H2 = this.ParamCol.TMainnyNum_H2;
                ParamCol_Tmp.BMainnzNum_F1 = this.ParamCol.TMainnzNum_F1;
                ParamCol_Tmp.BMainnzNum_F2 = this.ParamCol.TMainnzNum_F2;
                ParamCol_Tmp.BMainnzNum_H1 = this.ParamCol.TMainnzNum_H1;
                ParamCol_Tmp.BMainnzNum_H2 = this.ParamCol.TMainnzNum_H2;
                ParamCol_Tmp.BMainStr = this.ParamCol.TMainStr;
                ParamCol_Tmp.BSKind = this.ParamCol.TSKind;
                ParamCol_Tmp.BYA = this.ParamCol.TYA;
                ParamCol_Tmp.BYB = this.ParamCol.TYB;
                ParamCol_Tmp.BYShape = this.ParamCol.TYShape;
                ParamCol_Tmp.BYt1 = this.ParamCol.TYt1;
                ParamCol_Tmp.BYt2 = this.ParamCol.TYt2;
                ParamCol_Tmp.BZA = this.ParamCol.TZA;
                ParamCol_Tmp.BZB = this.ParamCol.TZB;
                ParamCol_Tmp.BZShape = this.ParamCol.TZShape;
                ParamCol_Tmp.BZt1 = this.ParamCol.TZt1;
                ParamCol_Tmp.BZt2 = this.ParamCol.TZt2;
                ParamCol_Tmp.TDy = this.ParamCol.TDy;
                ParamCol_Tmp.TDz = this.ParamCol.TDz;
                ParamCol_Tmp.THoopKei = this.ParamCol.THoopKei;
                ParamCol_Tmp.THoopKIGO = this.ParamCol.THoopKIGO;
                ParamCol_Tmp.THoopnyNum = this.ParamCol.THoopnyNum;
                ParamCol_Tmp.THoopnzNum = this.ParamCol.THoopnzNum;
                ParamCol_Tmp.THoopPich = this.ParamCol.THoopPich;
                ParamCol_Tmp.THoopStr = this.ParamCol.THoopStr;
                ParamCol_Tmp.TMainKei_F = this.ParamCol.TMainKei_F;
                ParamCol_Tmp.TMainKei_H = this.ParamCol.TMainKei_H;
                ParamCol_Tmp.TMainNum_F = this.ParamCol.TMainNum_F;
                ParamCol_Tmp.TMainNum_H = this.ParamCol.TMainNum_H;
                ParamCol_Tmp.TMainnyNum_F1 = this.ParamCol.TMainnyNum_F1;
                ParamCol_Tmp.TMainnyNum_F2 = this.ParamCol.TMainnyNum_F2;
                ParamCol_Tmp.TMainnyNum_H1 = this.ParamCol.TMainnyNum_H1;
                ParamCol_Tmp.TMainnyNum_H2 = this.ParamCol.TMainnyNum_H2;
                ParamCol_Tmp.TMainnzNum_F1 = this.ParamCol.TMainnzNum_F1;
                ParamCol_Tmp.TMainnzNum_F2 = this.ParamCol.TMainnzNum_F2;
                ParamCol_Tmp.TMainnzNum_H1 = this.ParamCol.TMainnzNum_H1;
                ParamCol_Tmp.TMainnzNum_H2 = this.ParamCol.TMainnzNum_H2;
                ParamCol_Tmp.TMainStr = this.ParamCol.TMainStr;
                ParamCol_Tmp.TSKind = this.ParamCol.TSKind;
                ParamCol_Tmp.TYA = this.ParamCol.TYA;
                ParamCol_Tmp.TYB = this.ParamCol.TYB;
                ParamCol_Tmp.TYShape = this.ParamCol.TYShape;
                ParamCol_Tmp.TYt1 = this.ParamCol.TYt1;
                ParamCol_Tmp.TYt2 = this.ParamCol.TYt2;
                ParamCol_Tmp.TZA = this.ParamCol.TZA;
                ParamCol_Tmp.TZB = this.ParamCol.TZB;
                ParamCol_Tmp.TZShape = this.ParamCol.TZShape;
                ParamCol_Tmp.TZt1 = this.ParamCol.TZt1;
                ParamCol_Tmp.TZt2 = this.ParamCol.TZt2;
                // HoopType and THoopType are copied as they are, with no top-to-bottom mapping.
                ParamCol_Tmp.HoopType = this.ParamCol.HoopType;
                ParamCol_Tmp.THoopType = this.ParamCol.THoopType;

                // Replaces the reference itself, so a clone made earlier keeps its own separate
                // ParamCol.
                this.ParamCol = ParamCol_Tmp;
            }

            internal EdgeType GetEdgeTypeS()
            {
                // Each end type accepts two codes, such as 2 or 20 for SidePlate. Any unlisted
                // code, including 0, falls to Go.
                switch (this.EdgeTypes_Inatance)
                {
                    case 2:
                    case 20:
                        return Common.EdgeType.SidePlate;
                    case 3:
                    case 30:
                        return Common.EdgeType.Build;
                    case 4:
                    case 40:
                        return Common.EdgeType.Pin;
                    default:
                        return Common.EdgeType.Go;
                }
            }

            internal bool IsPinTan()
            {
                // Requires exactly one end to be Pin. For example, start code 4 with end code 0
                // gives Pin and Go and passes this check, while 40 at both ends fails.
                if (((this.GetEdgeTypeS() != EdgeType.Pin) && (this.GetEdgeTypeE() == EdgeType.Pin)) ||
                   ((this.GetEdgeTypeS() == EdgeType.Pin) && (this.GetEdgeTypeE() != EdgeType.Pin)))
                {
                    // Then all four girder dimension pairs must be equal: CA with Hssw, CB with
                    // Bssw, Ct1 with twssw, and Ct2 with tfssw.
                    if ((this.ParamGir.CA == this.ParamGir.Hssw) && (this.ParamGir.CB == this.ParamGir.Bssw) && (this.ParamGir.Ct1 == this.ParamGir.twssw) && (this.ParamGir.Ct2 == this.ParamGir.tfssw))
                    {
                        return true;

                    }

                }
                return false;
            }

            /// <summary>
            /// Same code mapping as GetEdgeTypeS, applied to the end code.
            /// </summary>
            internal EdgeType GetEdgeTypeE()
            {
                switch (this.EdgeTypee_Inatance)
                {
                    case 2:
                    case 20:
                        return Common.EdgeType.SidePlate;
                    case 3:
                    case 30:
                        return Common.EdgeType.Build;
                    case 4:
                    case 40:
                        return Common.EdgeType.Pin;
                    default:
                        return Common.EdgeType.Go;
                }
            }

            /// <summary>
            /// Maps Type and the column parameters to a steel shape kind. Types 3 and 4 give an H
            /// shape, type 5 a box, type 6 a pipe, and any other Type gives None.
            /// </summary>
            internal TekkotsuType_SimOP GetTekkotsuType_SimOP()
            {
                if (ParamCol == null) return TekkotsuType_SimOP.None;

                TekkotsuType_SimOP sp_type = TekkotsuType_SimOP.None;
                if (Type ==  3 || Type == 4) //H
                {
                    // A SteelShape of "BH" gives the built-up H kind; any other value, including
                    // null, gives plain H.
                    if(ParamCol.SteelShape == "BH")
                    {
                        sp_type = TekkotsuType_SimOP.H_Build;
                    }
                    else
                    {
                        sp_type = TekkotsuType_SimOP.H;
                    }
                }
                else if(Type == 5)
                {
                    // Only an exact empty string counts as non-CFT here. A null ConcKindCFT
                    // differs from "" and goes to the CFT branch.
                    if (ParamCol.ConcKindCFT == "")
                    {
                        if(ParamCol.SteelShape == "BB")
                        {
                            // Only BYA and BYB are compared to pick the square variant. For
                            // example, Type 5 with SteelShape "BB", ConcKindCFT "" and BYA equal
                            // to BYB gives Box_Build_Square.
                            if(ParamCol.BYA == ParamCol.BYB)
                            {
                                sp_type = TekkotsuType_SimOP.Box_Build_Square;
                            }
                            else
                            {
                                sp_type = TekkotsuType_SimOP.Box_Build;
                            }
                        }
                        else
                        {
                            if (ParamCol.BYA == ParamCol.BYB)
                            {
                                sp_type = TekkotsuType_SimOP.Box_Square;
                            }
                            else
                            {
                                sp_type = TekkotsuType_SimOP.Box;
                            }
                        }
                    }
                    else
                    {
                        if (ParamCol.SteelShape == "BB")
                        {
                            if (ParamCol.BYA == ParamCol.BYB)
                            {
                                sp_type = TekkotsuType_SimOP.Box_Build_CFT_Square;
                            }
                            else
                            {
                                sp_type = TekkotsuType_SimOP.Box_Build_CFT;
                            }
                        }
                        else
                        {
                            if (ParamCol.BYA == ParamCol.BYB)
                            {
                                sp_type = TekkotsuType_SimOP.Box_CFT_Square;
                            }
                            else
                            {
                                sp_type = TekkotsuType_SimOP.Box_CFT;
                            }
                        }
                    }
                }
                else if(Type == 6)
                {
                    //Pipe
                    if (ParamCol.ConcKindCFT == "")
                    {
                        sp_type = TekkotsuType_SimOP.Pipe;
                    }
                    else
                    {
                        sp_type = TekkotsuType_SimOP.Pipe_CFT;
                    }
                }
                return sp_type;
            }
        }
    }
}
