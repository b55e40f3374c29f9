using System.Drawing;

namespace SectionListCommand
{
    partial class MainForm2
    {
        private void Change_Position(int Position_lb_X1,
                                            int Position_lb_X2,
                                            int Position_lb_X3,
                                            int Position_chb_X1,
                                            int Position_nud_X1,
                                            int Position_Title_lb_X2,
                                            int Position_Y1,
                                            int Position_Default,
                                            int Position_Slab_X_1,
                                            int Position_Slab_X_2,
                                            int Position_Slab_X_3,
                                            int Group_Position_Start_X,
                                            int space_y,
                                            int Two_Char_Ajust_X1,
                                            int Four_Char_Ajust_X1,
                                            int Three_Char_Ajust_X1,
                                            int One_Char_Ajust_X1,
                                            int One_Char_Ajust_X2,
                                            int Two_Char_Ajust_X2,
                                            int Danmen1_Char_X,
                                            int Depth_Char_X,
                                            int Position_Scale_X_1,
                                            int Position_Scale_X_2)
        {
            #region 部位タイトル
            //通し
            this.lb_Title_FGG1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_FGG2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_FGG3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_FGG4.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_Title_FBB1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_FBB2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_FBB3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_FBB4.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_Title_GGG1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_GGG2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_GGG3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_GGG4.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_Title_BBB1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_BBB2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_BBB3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_BBB4.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Title_CCC1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_CCC2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_CCC3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_CCC4.Location = new Point(Position_lb_X3, Position_Y1);
            //通し
            this.lb_Title_SGG1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_SGG2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_SGG3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_SGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_SGG4.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Title_SBB1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_SBB2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_SBB3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_SBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_SBB4.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Title_SCC1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_SCC2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_SCC3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_SCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_SCC4.Location = new Point(Position_lb_X3, Position_Y1);
            //スラブ
            this.lb_Title_SLA1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_SLA.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_SLA2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_SLA3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_SLA.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_SLA4.Location = new Point(Position_lb_X3, Position_Y1);
            //壁
            this.lb_Title_WWW1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_WWW.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_WWW2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_WWW3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_WWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_WWW4.Location = new Point(Position_lb_X3, Position_Y1);
            //帯壁
            this.lb_Title_BWW1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_BWW.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_BWW2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_BWW3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_BWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_BWW4.Location = new Point(Position_lb_X3, Position_Y1);
            //S梁
            this.lb_Title_SSS1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_SSS.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_SSS2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_SSS3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_SSS4.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_Title_RCSS1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_RCSS2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_RCSS3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_RCSS4.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_Title_HECOS1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.nud_W_Title_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 5);
            this.lb_Title_HECOS2.Location = new Point(Position_Title_lb_X2, Position_Y1);
            this.lb_Title_HECOS3.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Title_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Title_HECOS4.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            #region 構成
            //通し
            this.lb_Koumoku_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_FGG2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Koumoku_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_Koumoku_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_FBB2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Koumoku_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_Koumoku_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_GGG2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Koumoku_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_Koumoku_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_BBB2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Koumoku_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Koumoku_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_CCC2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_H_Koumoku_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //通し
            this.lb_Koumoku_SGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_SGG2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Koumoku_SGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_SGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Koumoku_SBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            if (SCNPData.OptionFlag3)
            {
                this.lb_Koumoku_SBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            }
            else
            {
                this.lb_Koumoku_SBB2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            }
            this.nud_W_Koumoku_SBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_SBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Koumoku_SCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_SCC2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Koumoku_SCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_SCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //スラブ
            this.lb_Koumoku_SLA1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_SLA.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_SLA2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Koumoku_SLA.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_SLA3.Location = new Point(Position_lb_X3, Position_Y1);
            //壁
            this.lb_Koumoku_WWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            if (SCNPData.OptionFlag3)
            {
                this.lb_Koumoku_WWW2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            }
            else
            {
                this.lb_Koumoku_WWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            }
            this.chb_Koumoku_WWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.nud_H_Koumoku_WWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_WWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //帯壁
            this.lb_Koumoku_BWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_BWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_BWW2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Koumoku_BWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_BWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //S梁
            this.lb_Koumoku_SSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.lb_Koumoku_SSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Koumoku_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_Koumoku_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_RCSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_H_Koumoku_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_Koumoku_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Koumoku_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Koumoku_HECOS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Koumoku_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Koumoku_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            Position_Y1 += space_y;

            #region 諸元
            //通し
            this.lb_Fugo_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_FGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_Fugo_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_FBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_Fugo_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_GGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_Fugo_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_BBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Fugo_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_CCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //通し
            this.lb_Fugo_SGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_SGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_SGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_SGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Fugo_SBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_SBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_SBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_SBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Fugo_SCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_SCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_SCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_SCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //スラブ
            this.lb_Fugo_SLA1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_SLA.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_SLA2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Fugo_SLA.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_SLA3.Location = new Point(Position_lb_X3, Position_Y1);
            //壁
            this.lb_Fugo_WWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_WWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            if (SCNPData.OptionFlag3)
            {
                this.lb_Fugo_WWW2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            }
            else
            {
                this.lb_Fugo_WWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            }
            this.nud_W_Fugo_WWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_WWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //帯壁
            this.lb_Fugo_BWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_BWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_BWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Fugo_BWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_BWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //S梁
            this.lb_Row_SSS1.Location = new Point(Position_lb_X1 + One_Char_Ajust_X1, Position_Y1);
            this.lb_Row_SSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X1, Position_Y1);
            this.nud_H_Row_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Row_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_Fugo_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_Fugo_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Fugo_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Fugo_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Fugo_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            Position_Y1 += space_y;

            #region 位置
            //通し
            this.lb_Ichi_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_FGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Ichi_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_Ichi_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_FBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Ichi_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_Ichi_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_GGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Ichi_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_Ichi_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_BBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Ichi_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Ichi_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_CCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Ichi_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //通し
            this.lb_Ichi_SGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_SGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_W_Ichi_SGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_SGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Ichi_SBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_SBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Ichi_SBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_SBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Sunpo_SCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Sunpo_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Sunpo_SCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Sunpo_SCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Sunpo_SCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //スラブ
            this.lb_Depth_SLA1.Location = new Point(Position_lb_X1 + Depth_Char_X, Position_Y1);
            this.chb_Depth_SLA.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Depth_SLA2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Depth_SLA.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Depth_SLA3.Location = new Point(Position_lb_X3, Position_Y1);
            //壁
            if (SCNPData.OptionFlag3)
            {
                this.lb_Depth_WWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
                this.chb_Depth_WWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            }
            else
            {
                this.lb_Depth_WWW1.Location = new Point(Position_lb_X1 + Depth_Char_X, Position_Y1);
                this.chb_Depth_WWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_Depth_WWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
                this.nud_W_Depth_WWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
                this.lb_Depth_WWW3.Location = new Point(Position_lb_X3, Position_Y1);
            }
            //帯壁
            this.lb_Depth_BWW1.Location = new Point(Position_lb_X1 + Depth_Char_X, Position_Y1);
            this.chb_Depth_BWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Depth_BWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Depth_BWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Depth_BWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //柱
            this.lb_Fugo_SSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.lb_Fugo_SSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Fugo_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Fugo_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_Ichi_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Ichi_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_Ichi_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Ichi_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            Position_Y1 += space_y;

            #region 断面
            //通し
            this.lb_Danmen_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //片持
            this.lb_Danmen_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //大梁1
            this.lb_Danmen_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //大梁2
            this.lb_Danmen_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //小梁
            this.lb_Danmen_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //通し
            this.lb_Danmen_SGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //小梁
            this.lb_Danmen_SBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //断面外
            this.lb_Danmen1_SCC1.Location = new Point(Position_lb_X1 + Danmen1_Char_X, Position_Y1);
            this.chb_Danmen1_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //スラブ
            this.lb_Ichi_SLA1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_SLA.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_SLA2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Ichi_SLA.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_SLA3.Location = new Point(Position_lb_X3, Position_Y1);
            //壁
            if (SCNPData.OptionFlag3)
            {
                this.lb_Rebar_WWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
                this.chb_Rebar_WWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_Rebar_WWW2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            }
            else
            {
                this.lb_Rebar_WWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
                this.chb_Rebar_WWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_Rebar_WWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            }
            this.nud_H_Rebar_WWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Rebar_WWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //帯壁
            this.lb_Ichi_BWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Ichi_BWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Ichi_BWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Ichi_BWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Ichi_BWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //柱
            this.lb_Sunpo_SSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.lb_Sunpo_SSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Sunpo_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Sunpo_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_Danmen_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //鉄骨
            this.lb_Danmen_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Danmen_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion

            Position_Y1 += space_y;

            #region 鉄筋
            //通し
            this.lb_BxD_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_BxD_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_BxD_FGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_BxD_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_BxD_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_BxD_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_BxD_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_BxD_FBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_BxD_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_BxD_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_BxD_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_BxD_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_BxD_GGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_BxD_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_BxD_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_BxD_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_BxD_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_BxD_BBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_BxD_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_BxD_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_BxD_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_BxD_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_BxD_CCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_BxD_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_BxD_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //通し
            this.lb_Sunpo_SGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Sunpo_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Sunpo_SGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Sunpo_SGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Sunpo_SGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Sunpo_SBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Sunpo_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Sunpo_SBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Sunpo_SBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Sunpo_SBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //断面外
            this.lb_Danmen2_SCC1.Location = new Point(Position_lb_X1 + Danmen1_Char_X, Position_Y1);
            this.chb_Danmen2_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            //スラブ
            this.lb_Rebar_SLA1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Rebar_SLA.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Rebar_SLA2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Rebar_SLA.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Rebar_SLA3.Location = new Point(Position_lb_X3, Position_Y1);
            //壁
            this.lb_Bikou_WWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_WWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            if (SCNPData.OptionFlag3)
            {
                this.lb_Bikou_WWW2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            }
            else
            {
                this.lb_Bikou_WWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            }
            this.nud_W_Bikou_WWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_WWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //帯壁
            this.lb_Rebar_BWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Rebar_BWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Rebar_BWW2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Rebar_BWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Rebar_BWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //柱
            this.lb_Material_SSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.lb_Material_SSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Material_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Material_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_BxD_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_BxD_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_BxD_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_BxD_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_BxD_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_BxD_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_BxD_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_BxD_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_BxD_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_BxD_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            Position_Y1 += space_y;

            #region 摘要
            //通し
            this.lb_Tekkotsu_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Tekkotsu_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Tekkotsu_FGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Tekkotsu_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Tekkotsu_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_Tekkotsu_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Tekkotsu_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Tekkotsu_FBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Tekkotsu_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Tekkotsu_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_Tekkotsu_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Tekkotsu_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Tekkotsu_GGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Tekkotsu_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Tekkotsu_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_Tekkotsu_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Tekkotsu_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Tekkotsu_BBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Tekkotsu_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Tekkotsu_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Tekkotsu_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Tekkotsu_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Tekkotsu_CCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Tekkotsu_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Tekkotsu_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_Tekkotsu_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Tekkotsu_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Tekkotsu_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Tekkotsu_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Tekkotsu_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_Tekkotsu_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Tekkotsu_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Tekkotsu_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Tekkotsu_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Tekkotsu_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            //通し
            this.lb_Bikou_SGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_SGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Bikou_SGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_SGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Bikou_SBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_SBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Bikou_SBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_SBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //断面外
            this.panel_Danmen2_SCC.Location = new Point(Position_chb_X1 + 2, Position_Y1 - space_y + chb_Danmen2_SCC.Height + 2);
            //スラブ
            this.lb_Bikou_SLA1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_SLA.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_SLA2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Bikou_SLA.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_SLA3.Location = new Point(Position_lb_X3, Position_Y1);
            //帯壁
            this.lb_Bikou_BWW1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_BWW.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_BWW2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Bikou_BWW.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_BWW3.Location = new Point(Position_lb_X3, Position_Y1);
            //柱
            this.lb_Bolt_SSS1.Location = new Point(Position_lb_X1 + Four_Char_Ajust_X1, Position_Y1);
            this.lb_Bolt_SSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Bolt_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bolt_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            Position_Y1 += space_y;

            #region 主筋
            //通し
            this.lb_Main_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Main_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Main_FGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Main_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Main_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_Main_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Main_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Main_FBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Main_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Main_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_Main_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Main_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Main_GGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Main_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Main_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_Main_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Main_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Main_BBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Main_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Main_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Main_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Main_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Main_CCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Main_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Main_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_Main_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Main_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Main_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Main_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Main_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_Main_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Main_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Main_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Main_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Main_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            //断面外
            int temp = 10;
            this.lb_Bikou_SCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1 + temp);
            this.chb_Bikou_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2 + temp);
            this.lb_Bikou_SCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1 + temp);
            this.nud_H_Bikou_SCC.Location = new Point(Position_nud_X1, Position_Y1 - 5 + temp);
            this.lb_Bikou_SCC3.Location = new Point(Position_lb_X3, Position_Y1 + temp);
            //柱
            this.lb_Joint1_SSS1.Location = new Point(Position_lb_X1 + Danmen1_Char_X, Position_Y1);
            this.lb_Joint1_SSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Joint1_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Joint1_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            Position_Y1 += space_y;

            #region STP
            //通し
            this.lb_STP_FGG1.Location = new Point(Position_lb_X1 + Four_Char_Ajust_X1, Position_Y1);
            this.chb_STP_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_STP_FGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_STP_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_STP_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_STP_FBB1.Location = new Point(Position_lb_X1 + Four_Char_Ajust_X1, Position_Y1);
            this.chb_STP_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_STP_FBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_STP_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_STP_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_STP_GGG1.Location = new Point(Position_lb_X1 + Four_Char_Ajust_X1, Position_Y1);
            this.chb_STP_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_STP_GGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_STP_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_STP_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_STP_BBB1.Location = new Point(Position_lb_X1 + Four_Char_Ajust_X1, Position_Y1);
            this.chb_STP_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_STP_BBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_STP_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_STP_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_HOOP_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_HOOP_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_HOOP_CCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_HOOP_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_HOOP_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_HOOP_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_HOOP_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_HOOP_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_HOOP_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_HOOP_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_STP_HECOS1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_STP_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_STP_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_STP_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_STP_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            //柱
            this.lb_Joint2_SSS1.Location = new Point(Position_lb_X1 + Danmen1_Char_X, Position_Y1);
            this.lb_Joint2_SSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Joint2_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Joint2_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            Position_Y1 += space_y;

            #region 補強筋
            //通し
            this.lb_Hara_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Hara_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Hara_FGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Hara_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Hara_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_Hara_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Hara_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Hara_FBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Hara_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Hara_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_Hara_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Hara_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Hara_GGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Hara_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Hara_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_Hara_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Hara_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Hara_BBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Hara_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Hara_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Hojo_CCC1.Location = new Point(Position_lb_X1 + Three_Char_Ajust_X1, Position_Y1);
            this.chb_Hojo_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Hojo_CCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Hojo_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Hojo_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            this.lb_Hojo_RCSS1.Location = new Point(Position_lb_X1 + Three_Char_Ajust_X1, Position_Y1);
            this.chb_Hojo_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Hojo_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Hojo_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Hojo_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
            //鉄骨
            this.lb_Hokyo_HECOS1.Location = new Point(Position_lb_X1 + Three_Char_Ajust_X1, Position_Y1);
            this.chb_Hokyo_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Hokyo_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Hokyo_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Hokyo_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            //柱
            this.lb_Bikou_SSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_SSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_SSS2.Location = new Point(Position_lb_X2 + One_Char_Ajust_X2, Position_Y1);
            this.nud_W_Bikou_SSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_SSS3.Location = new Point(Position_lb_X3, Position_Y1);
            #endregion

            Position_Y1 += space_y;

            #region その他鉄筋
            //通し
            this.lb_Bikou_FGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_FGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Bikou_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_FGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //片持
            this.lb_Bikou_FBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_FBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Bikou_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_FBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁1
            this.lb_Bikou_GGG1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_GGG2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Bikou_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_GGG3.Location = new Point(Position_lb_X3, Position_Y1);
            //大梁2
            this.lb_Bikou_BBB1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_BBB2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Bikou_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_BBB3.Location = new Point(Position_lb_X3, Position_Y1);
            //小梁
            this.lb_Bikou_CCC1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
            this.chb_Bikou_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_Bikou_CCC2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
            this.nud_H_Bikou_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_Bikou_CCC3.Location = new Point(Position_lb_X3, Position_Y1);
            //RC断面
            if (SCNPData.OptionFlag3)
            {               
                this.lb_HojoTethu_RCSS1.Location = new Point(Position_lb_X1 + Four_Char_Ajust_X1, Position_Y1);
                this.chb_HojoTethu_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_HojoTethu_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
                this.nud_H_HojoTethu_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
                this.lb_HojoTethu_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);       
                //鉄骨
                this.lb_Rib_HECOS1.Location = new Point(Position_lb_X1 + Four_Char_Ajust_X1, Position_Y1);
                this.chb_Rib_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_Rib_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
                this.nud_H_Rib_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
                this.lb_Rib_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
                //次行
                Position_Y1 += space_y;
                //通し
                this.lb_Husagi_RCSS1.Location = new Point(Position_lb_X1 + Three_Char_Ajust_X1, Position_Y1);
                this.chb_Husagi_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_Husagi_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
                this.nud_H_Husagi_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
                this.lb_Husagi_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
                //鉄骨
                this.lb_ABOLT_HECOS1.Location = new Point(Position_lb_X1 + Three_Char_Ajust_X1, Position_Y1);
                this.chb_ABOLT_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_ABOLT_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
                this.nud_H_ABOLT_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
                this.lb_ABOLT_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
                //次行
                Position_Y1 += space_y;
                //RC断面
                this.lb_Bikou_RCSS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
                this.chb_Bikou_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_Bikou_RCSS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
                this.nud_H_Bikou_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
                this.lb_Bikou_RCSS3.Location = new Point(Position_lb_X3, Position_Y1);
                //鉄骨
                this.lb_Hara_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
                this.chb_Hara_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_Hara_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
                this.nud_H_Hara_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
                this.lb_Hara_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
                //次行
                Position_Y1 += space_y;
                //鉄骨
                this.lb_Bikou_HECOS1.Location = new Point(Position_lb_X1 + Two_Char_Ajust_X1, Position_Y1);
                this.chb_Bikou_HECOS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
                this.lb_Bikou_HECOS2.Location = new Point(Position_lb_X2 + Two_Char_Ajust_X2, Position_Y1);
                this.nud_H_Bikou_HECOS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
                this.lb_Bikou_HECOS3.Location = new Point(Position_lb_X3, Position_Y1);
            }
            #endregion

            Position_Y1 = Position_Default;

            #region 柱脚1

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_FGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_FGG1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_FGG2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_FGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_FGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_FGG1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_FGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_FGG2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_FGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_FGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 柱脚2
            Position_Y1 = Position_Default;

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_FBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_FBB1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_FBB2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_FBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_FBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_FBB1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_FBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_FBB2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_FBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_FBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 柱脚3
            Position_Y1 = Position_Default;

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_GGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_GGG1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_GGG2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_GGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_GGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_GGG1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_GGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_GGG2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_GGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_GGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 柱脚4
            Position_Y1 = Position_Default;

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_BBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_BBB1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_BBB2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_BBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_BBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_BBB1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_BBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_BBB2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_BBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_BBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 柱脚5
            Position_Y1 = Position_Default;

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_CCC1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_CCC1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_CCC2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_CCC1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_CCC1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_CCC1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_CCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_CCC2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_CCC1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_CCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 柱脚6
            Position_Y1 = Position_Default;

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_SGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_SGG1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_SGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_SGG2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_SGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_SGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_SGG1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_SGG.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_SGG2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_SGG1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_SGG.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 柱脚7
            Position_Y1 = Position_Default;

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_SBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_SBB1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_SBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_SBB2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_SBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_SBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_SBB1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_SBB.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_SBB2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_SBB1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_SBB.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 柱脚8
            Position_Y1 = Position_Default;

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_SCC1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_SCC1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_SCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_SCC2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_SCC1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_SCC1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_SCC1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_SCC.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_SCC2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_SCC1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_SCC.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 柱脚9
            Position_Y1 = Position_Default;

            #region 鉄骨柱脚錨アンカー
            this.lb_U_Aki_RCSS1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_U_Aki_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_UD_Aki_RCSS1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_UD_Aki_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_UD_Aki_RCSS2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_D_Aki_RCSS1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_D_Aki_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);

            Position_Y1 += space_y;

            this.lb_L_Aki_RCSS1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_L_Aki_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            this.lb_LR_Aki_RCSS1.Location = new Point(Position_lb_X2, Position_Y1);
            this.nud_LR_Aki_RCSS.Location = new Point(Position_nud_X1, Position_Y1 - 5);
            this.lb_LR_Aki_RCSS2.Location = new Point(Position_lb_X3, Position_Y1);

            Position_Y1 += space_y;

            this.lb_R_Aki_RCSS1.Location = new Point(Position_lb_X1, Position_Y1);
            this.chb_R_Aki_RCSS.Location = new Point(Position_chb_X1, Position_Y1 - 2);
            #endregion
            #endregion

            #region 接続
            Position_Y1 = Position_Default;

            #region RC断面
            this.lb_Scale_FGG.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_Scale_FGG.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);

            this.lb_Scale_FBB.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_Scale_FBB.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);

            this.lb_Scale_GGG.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_Scale_GGG.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);

            this.lb_Scale_BBB.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_Scale_BBB.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);

            this.lb_Scale_CCC.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_Scale_CCC.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);

            this.lb_ScaleDanmen_SCC.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_ScaleDanmen_SCC.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);

            this.lb_ScaleKai_SCC.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_ScaleKai_SCC.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);

            this.lb_ScaleSugata_SCC.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_ScaleSugata_SCC.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);

            this.lb_Scale_RCSS.Location = new Point(Position_Scale_X_1, Position_Y1);
            this.nud_Scale_RCSS.Location = new Point(Position_Scale_X_2, Position_Y1 - 5);
            #endregion

            Position_Y1 = Position_Default;

            #region 部位小根太
            //スラブ
            this.chb_SlabT_FGG.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSlabT_FGG.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_SlabT_FGG.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            //スラブ
            this.chb_SlabT_FBB.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSlabT_FBB.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_SlabT_FBB.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            else
            {
                this.NUDSlabT_FBB.Location = new Point(this.NUDSlabT_FGG.Location.X, this.NUDSlabT_FGG.Location.Y);
                this.lb_SlabT_FBB.Location = new Point(this.lb_SlabT_FGG.Location.X, this.lb_SlabT_FGG.Location.Y);
            }
            //スラブ
            this.chb_SlabT_GGG.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSlabT_GGG.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_SlabT_GGG.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            else
            {
                this.NUDSlabT_GGG.Location = new Point(this.NUDSlabT_FGG.Location.X, this.NUDSlabT_FGG.Location.Y);
                this.lb_SlabT_GGG.Location = new Point(this.lb_SlabT_FGG.Location.X, this.lb_SlabT_FGG.Location.Y);
            }
            //スラブ
            this.chb_SlabT_BBB.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSlabT_BBB.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_SlabT_BBB.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            else
            {
                this.NUDSlabT_BBB.Location = new Point(this.NUDSlabT_FGG.Location.X, this.NUDSlabT_FGG.Location.Y);
                this.lb_SlabT_BBB.Location = new Point(this.lb_SlabT_FGG.Location.X, this.lb_SlabT_FGG.Location.Y);
            }
            Position_Y1 += space_y;
            //スラブ
            this.chb_SlabB_FGG.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSlabB_FGG.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_SlabB_FGG.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            //スラブ
            this.chb_SlabB_FBB.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSlabB_FBB.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_SlabB_FBB.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            else
            {
                this.NUDSlabB_FBB.Location = new Point(this.NUDSlabB_FGG.Location.X, this.NUDSlabB_FGG.Location.Y);
                this.lb_SlabB_FBB.Location = new Point(this.lb_SlabB_FGG.Location.X, this.lb_SlabB_FGG.Location.Y);
            }
            //スラブ
            this.chb_SlabB_GGG.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSlabB_GGG.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_SlabB_GGG.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            else
            {
                this.NUDSlabB_GGG.Location = new Point(this.NUDSlabB_FGG.Location.X, this.NUDSlabB_FGG.Location.Y);
                this.lb_SlabB_GGG.Location = new Point(this.lb_SlabB_FGG.Location.X, this.lb_SlabB_FGG.Location.Y);
            }
            //スラブ
            this.chb_SlabB_BBB.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSlabB_BBB.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_SlabB_BBB.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            else
            {
                this.NUDSlabB_BBB.Location = new Point(this.NUDSlabB_FGG.Location.X, this.NUDSlabB_FGG.Location.Y);
                this.lb_SlabB_BBB.Location = new Point(this.lb_SlabB_FGG.Location.X, this.lb_SlabB_FGG.Location.Y);
            }
            Position_Y1 += space_y;
            //スラブ
            this.chb_Sute_FGG.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSute_FGG.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_Sute_FGG.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            //スラブ
            this.chb_Sute_FBB.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDSute_FBB.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_Sute_FBB.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            else
            {
                this.NUDSute_FBB.Location = new Point(this.NUDSute_FGG.Location.X, this.NUDSute_FGG.Location.Y);
                this.lb_Sute_FBB.Location = new Point(this.lb_Sute_FGG.Location.X, this.lb_Sute_FGG.Location.Y);
            }
            Position_Y1 += space_y;
            //スラブ
            this.chb_Wari_FGG.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDWari_FGG.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_Wari_FGG.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            //スラブ
            this.chb_Wari_FBB.Location = new Point(Position_Slab_X_1, Position_Y1 - 2);
            if (!SCNPData.OptionFlag3)
            {
                this.NUDWari_FBB.Location = new Point(Position_Slab_X_2, Position_Y1 - 5);
                this.lb_Wari_FBB.Location = new Point(Position_Slab_X_3, Position_Y1);
            }
            else
            {

                this.NUDWari_FBB.Location = new Point(this.NUDWari_FGG.Location.X, this.NUDWari_FGG.Location.Y);
                this.lb_Wari_FBB.Location = new Point(this.lb_Wari_FGG.Location.X, this.lb_Wari_FGG.Location.Y);
            }
            #endregion
            #endregion
        }
    }
}
