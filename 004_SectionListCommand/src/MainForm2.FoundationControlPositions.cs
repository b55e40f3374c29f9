/*
 * Lays out the FFF-mode controls by copying the position and size of matching FGG-mode controls,
 * and for two rows BWW-mode controls, so the FFF controls must already have their designer values
 * when this runs. Spacing is measured from the FGG layout: the vertical gap between two group
 * boxes, the pitch between input rows, and the gap from an input to the label on its right. Group
 * boxes are then stacked: Waku gets a computed height, Kaburi sits below it, SunpoRitu below
 * Kaburi, and the option button below SunpoHei. In the right-hand column, Conc starts level with
 * Waku, Kui sits below Conc, and Hige below Kui. Many later lines read FFF values set earlier in
 * the method, so reordering the steps can place controls at stale positions.
 */
using System.Windows.Forms;

namespace SectionListCommand
{
    /// <summary>
    /// FFFモードのコントロール位置調整メソッド
    /// </summary>
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// FFFモードのコントロール位置調整（FGGをもとに生成）
        /// </summary>
        private void CtrlPositionFFF()
        {
            // --- 余白定義 ---
            int gbGap = 5;    // GroupBox → ボタン間
            // Space between the bottom of gb_Title_FGG and the top of gb_Waku_FGG, e.g. Top 10,
            // Height 50 and Waku Top 65 give 5; every FFF group box stacked below another uses
            // this gap.
            int groupGap = gb_Waku_FGG.Top - gb_Title_FGG.Top - gb_Title_FGG.Height; // グループボックス間の垂直余白

            //余白の設定
            // 新垂直方向
            int nudGap = nud_H_Fugo_FGG.Top - nud_W_Koumoku_FGG.Top;
            // 数値入力とラベルの水平余白
            int titleToKoumokuGap = lb_Title_FGG2.Left - nud_W_Title_FGG.Width - nud_W_Title_FGG.Left;

            // ==== FFF 縦方向（FGGをもとに変更） ====
            // タイトル（gbタイトル）
            gb_Title_FFF.Top = gb_Title_FGG.Top;
            // The title group box copies all four values, so its Height matches FGG here; Waku,
            // Conc, Kui, Hige, Kaburi and SunpoRitu keep their own existing Height.
            gb_Title_FFF.Left = gb_Title_FGG.Left;
            gb_Title_FFF.Width = gb_Title_FGG.Width;
            gb_Title_FFF.Height = gb_Title_FGG.Height;

            //鉛直
            lb_Title_FFF1.Top = lb_Title_FGG1.Top;
            // Labels copy only Top and Left, so their Width and Height stay as set on the FFF
            // label.
            lb_Title_FFF1.Left = lb_Title_FGG1.Left;

            lb_Title_FFF2.Top = lb_Title_FGG2.Top;
            lb_Title_FFF2.Left = lb_Title_FGG2.Left;

            lb_Title_FFF3.Top = lb_Title_FGG3.Top;
            lb_Title_FFF3.Left = lb_Title_FGG3.Left;

            lb_Title_FFF4.Top = lb_Title_FGG4.Top;
            lb_Title_FFF4.Left = lb_Title_FGG4.Left;

            // The numeric inputs also copy Width and Height, so the input column lines up exactly
            // with FGG.
            nud_W_Title_FFF.Top = nud_W_Title_FGG.Top;
            nud_W_Title_FFF.Left = nud_W_Title_FGG.Left;
            nud_W_Title_FFF.Width = nud_W_Title_FGG.Width;
            nud_W_Title_FFF.Height = nud_W_Title_FGG.Height;

            nud_H_Title_FFF.Top = nud_H_Title_FGG.Top;
            nud_H_Title_FFF.Left = nud_H_Title_FGG.Left;
            nud_H_Title_FFF.Width = nud_H_Title_FGG.Width;
            nud_H_Title_FFF.Height = nud_H_Title_FGG.Height;

            // スケール領域（gbスケール）
            gb_Scale_FFF.Top = gb_Scale_FGG.Top;
            gb_Scale_FFF.Left = gb_Scale_FGG.Left;
            gb_Scale_FFF.Width = gb_Scale_FGG.Width;
            gb_Scale_FFF.Height = gb_Scale_FGG.Height;

            lb_Scale_FFF.Top = lb_Scale_FGG.Top;
            lb_Scale_FFF.Left = lb_Scale_FGG.Left;

            nud_Scale_FFF.Top = nud_Scale_FGG.Top;
            nud_Scale_FFF.Left = nud_Scale_FGG.Left;
            nud_Scale_FFF.Width = nud_Scale_FGG.Width;
            nud_Scale_FFF.Height = nud_Scale_FGG.Height;

            // Captured after the copy above, so it equals nud_Scale_FGG.Width; the Conc, Kui and
            // Hige inputs use it so that all right-column inputs share one width.
            int scalewidth = nud_Scale_FFF.Width;

            // 枠領域（gbWaku）
            gb_Waku_FFF.Top = gb_Waku_FGG.Top;
            gb_Waku_FFF.Left = gb_Waku_FGG.Left;
            // Height is not copied from FGG; it is computed later from the last row placed inside
            // this box.
            gb_Waku_FFF.Width = gb_Waku_FGG.Width;

            // Only Top changes; the Left set in the designer is kept.
            lb_Fugo_FFF1.Top = lb_Koumoku_FGG1.Top;

            // チェックボックス
            chb_Fugo_FFF.Top = chb_Koumoku_FGG.Top;

            lb_Fugo_FFF2.Top = lb_Koumoku_FGG2.Top;
            // Right-aligns this label with lb_Koumoku_FGG2 by matching right edges, e.g. FGG Left
            // 20 and Width 80 end at 100, so an FFF label of Width 50 gets Left 50; the FFF
            // label's Width must already be final.
            lb_Fugo_FFF2.Left = lb_Koumoku_FGG2.Left + lb_Koumoku_FGG2.Width - lb_Fugo_FFF2.Width;

            // 数値表示部
            nud_H_Fugo_FFF.Top = nud_W_Koumoku_FGG.Top;
            // The FFF height input takes the slot of the FGG width input.
            nud_H_Fugo_FFF.Left = nud_W_Koumoku_FGG.Left;
            nud_H_Fugo_FFF.Width = nud_W_Koumoku_FGG.Width;
            nud_H_Fugo_FFF.Height = nud_W_Koumoku_FGG.Height;

            lb_Fugo_FFF3.Top = lb_Koumoku_FGG3.Top;
            lb_Fugo_FFF3.Left = lb_Koumoku_FGG3.Left;

            // 筋比
            lb_Ritu_FFF1.Top = lb_Fugo_FGG1.Top;  // 筋比
            // Each FFF row takes the slot of a different FGG row: this row uses the FGG 符号 slots,
            // ピッチ uses the FGG 位置 slots, and the fugo row above uses the FGG 項目 slots.
            chb_Ritu_FFF.Top = chb_Fugo_FGG.Top;  // 筋比
            lb_Ritu_FFF2.Top = lb_Fugo_FGG2.Top;  // 筋比

            // Same right-edge alignment as the fugo row, against lb_Fugo_FGG2.
            lb_Ritu_FFF2.Left = lb_Fugo_FGG2.Left + lb_Fugo_FGG2.Width - lb_Ritu_FFF2.Width;

            nud_H_Ritu_FFF.Top = nud_H_Fugo_FGG.Top;  // 筋比
            nud_H_Ritu_FFF.Left = nud_H_Fugo_FGG.Left;  // 筋比
            nud_H_Ritu_FFF.Width = nud_H_Fugo_FGG.Width;  // 筋比
            nud_H_Ritu_FFF.Height = nud_H_Fugo_FGG.Height;  // 筋比

            lb_Ritu_FFF3.Top = lb_Fugo_FGG3.Top;  // 筋比
            lb_Ritu_FFF3.Left = lb_Fugo_FGG3.Left;  // 筋比

            // ピッチ
            lb_Hei_FFF1.Top = lb_Ichi_FGG1.Top;  // ピッチ
            // Copies the FGG 位置 row's vertical positions.
            chb_Hei_FFF.Top = chb_Ichi_FGG.Top;  // ピッチ
            lb_Hei_FFF2.Top = lb_Ichi_FGG2.Top;  // ピッチ

            // Right-edge alignment against lb_Ichi_FGG2.
            lb_Hei_FFF2.Left = lb_Ichi_FGG2.Left + lb_Ichi_FGG2.Width - lb_Hei_FFF2.Width;

            nud_H_Hei_FFF.Top = nud_H_Ichi_FGG.Top;  // ピッチ
            nud_H_Hei_FFF.Left = nud_H_Ichi_FGG.Left;  // ピッチ
            nud_H_Hei_FFF.Width = nud_H_Ichi_FGG.Width;  // ピッチ
            nud_H_Hei_FFF.Height = nud_H_Ichi_FGG.Height;  // ピッチ

            lb_Hei_FFF3.Top = lb_Ichi_FGG3.Top;  // ピッチ
            lb_Hei_FFF3.Left = lb_Ichi_FGG3.Left;  // ピッチ

            // かぶり
            lb_Hokyo1_FFF1.Top = lb_Ichi_BWW1.Top;  // かぶり
            // From here the slots come from BWW-mode controls, so the BWW layout must also be in
            // place before this runs.
            chb_Hokyo1_FFF.Top = chb_Ichi_BWW.Top;  // かぶり
            lb_Hokyo1_FFF3.Top = lb_Ichi_BWW2.Top;  // かぶり

            // Right-aligns lb_Hokyo1_FFF3 against lb_Ichi_BWW2, using the same right-edge formula.
            lb_Hokyo1_FFF3.Left = lb_Ichi_BWW2.Left + lb_Ichi_BWW2.Width - lb_Hokyo1_FFF3.Width;

            // The FFF height input takes the BWW width input's slot.
            nud_H_Hokyo1_FFF.Top = nud_W_Ichi_BWW.Top;  // かぶり
            nud_H_Hokyo1_FFF.Left = nud_W_Ichi_BWW.Left;  // かぶり
            nud_H_Hokyo1_FFF.Width = nud_W_Ichi_BWW.Width;  // かぶり
            nud_H_Hokyo1_FFF.Height = nud_W_Ichi_BWW.Height;  // かぶり

            lb_Hokyo1_FFF4.Top = lb_Ichi_BWW3.Top;  // かぶり
            lb_Hokyo1_FFF4.Left = lb_Ichi_BWW3.Left;  // かぶり

            // 細筋
            lb_Hokyo2_FFF1.Top = lb_Rebar_BWW1.Top;  // 細筋
            // Copies the BWW rebar row, which is the last row inside gb_Waku_FFF.
            chb_Hokyo2_FFF.Top = chb_Rebar_BWW.Top;  // 細筋
            lb_Hokyo2_FFF3.Top = lb_Rebar_BWW2.Top;  // 細筋

            // Right-edge alignment against lb_Rebar_BWW2.
            lb_Hokyo2_FFF3.Left = lb_Rebar_BWW2.Left + lb_Rebar_BWW2.Width - lb_Hokyo2_FFF3.Width;

            nud_H_Hokyo2_FFF.Top = nud_H_Rebar_BWW.Top;  // 細筋
            nud_H_Hokyo2_FFF.Left = nud_H_Rebar_BWW.Left;  // 細筋
            nud_H_Hokyo2_FFF.Width = nud_H_Rebar_BWW.Width;  // 細筋
            nud_H_Hokyo2_FFF.Height = nud_H_Rebar_BWW.Height;  // 細筋

            lb_Hokyo2_FFF4.Top = lb_Rebar_BWW3.Top;  // 細筋
            lb_Hokyo2_FFF4.Left = lb_Rebar_BWW3.Left;  // 細筋

            // --- 子枠のサイズ調整 ---
            int verticalInnerGap = 15;

            // Height is the bottom edge of the last input plus 15, e.g. Top 180 and Height 23 give
            // 218; it must run after the last row is placed and before Kaburi is stacked below.
            gb_Waku_FFF.Height = nud_H_Hokyo2_FFF.Top + nud_H_Hokyo2_FFF.Height + verticalInnerGap;

            // かぶり領域のgbKaburi子枠
            gb_Kaburi_FFF.Top = gb_Waku_FFF.Top + gb_Waku_FFF.Height + groupGap;
            // Kaburi sits groupGap below the freshly computed bottom of Waku and shares its Left
            // and Width.
            gb_Kaburi_FFF.Left = gb_Waku_FFF.Left;
            gb_Kaburi_FFF.Width = gb_Waku_FFF.Width;

            // かぶり（上）
            lb_Kab_FFF1.Top = lb_Title_FGG1.Top;
            // Right-aligned to lb_Title_FGG1 while the input below reuses the FGG title width
            // input's slot.
            lb_Kab_FFF1.Left = lb_Title_FGG1.Left + lb_Title_FGG1.Width - lb_Kab_FFF1.Width;
            nud_KabU_FFF.Top = nud_W_Title_FGG.Top;
            nud_KabU_FFF.Left = nud_W_Title_FGG.Left;
            nud_KabU_FFF.Width = nud_W_Title_FGG.Width;
            nud_KabU_FFF.Height = nud_W_Title_FGG.Height;

            // Copies the FGG title row's second label.
            lb_Kab_FFF2.Top = lb_Title_FGG2.Top;
            lb_Kab_FFF2.Left = lb_Title_FGG2.Left;

            // かぶり（下）
            lb_Kab_FFF3.Top = lb_Ritu_FFF1.Top;
            // Takes its Top from lb_Ritu_FFF1, set in the 筋比 block above, and its Left from
            // lb_Kab_FFF1 so both labels share a column.
            lb_Kab_FFF3.Left = lb_Kab_FFF1.Left;
            // nudGap is the Top difference between nud_H_Fugo_FGG and nud_W_Koumoku_FGG, e.g. 58 −
            // 30 = 28, so the lower input sits one row pitch below the upper one.
            nud_KabD_FFF.Top = nud_KabU_FFF.Top + nudGap; 
            nud_KabD_FFF.Left = nud_KabU_FFF.Left;
            nud_KabD_FFF.Width = nud_KabU_FFF.Width; 
            nud_KabD_FFF.Height = nud_KabU_FFF.Height;

            // Aligns with the 筋比 row's trailing label and with lb_Kab_FFF2's column.
            lb_Kab_FFF4.Top = lb_Ritu_FFF3.Top;
            lb_Kab_FFF4.Left = lb_Kab_FFF2.Left;

            // かぶり（横）
            lb_Kab_FFF5.Top = lb_Kab_FFF1.Top;

            // Right-aligned with lb_Fugo_FFF2, which was itself right-aligned earlier, so this
            // depends on that earlier step.
            lb_Kab_FFF5.Left = lb_Fugo_FFF2.Left + lb_Fugo_FFF2.Width - lb_Kab_FFF5.Width;

            nud_KabY_FFF.Top = nud_KabU_FFF.Top;
            // The 横 inputs form a second column that starts where nud_H_Fugo_FFF starts.
            nud_KabY_FFF.Left = nud_H_Fugo_FFF.Left;
            nud_KabY_FFF.Width = nud_KabU_FFF.Width;
            nud_KabY_FFF.Height = nud_KabU_FFF.Height;

            // Trailing labels of the second column share lb_Fugo_FFF3's Left.
            lb_Kab_FFF6.Top = lb_Kab_FFF2.Top;
            lb_Kab_FFF6.Left = lb_Fugo_FFF3.Left;

            lb_Kab_FFF7.Top = lb_Kab_FFF3.Top;

            // Right-aligned with lb_Kab_FFF5, giving one right edge for both second-column labels.
            lb_Kab_FFF7.Left = lb_Kab_FFF5.Left + lb_Kab_FFF5.Width - lb_Kab_FFF7.Width;

            // Same row as the 下 input and same column as the 横 input.
            nud_KabK_FFF.Top = nud_KabD_FFF.Top;
            nud_KabK_FFF.Left = nud_KabY_FFF.Left;
            nud_KabK_FFF.Width = nud_KabU_FFF.Width;
            nud_KabK_FFF.Height = nud_KabU_FFF.Height;

            // Same row as lb_Kab_FFF4 and same column as lb_Kab_FFF6.
            lb_Kab_FFF8.Top = lb_Kab_FFF4.Top;
            lb_Kab_FFF8.Left = lb_Kab_FFF6.Left;

            // かぶり領域のgbConc子枠
            gb_Conc_FFF.Top = gb_Waku_FFF.Top;
            // Conc opens the right-hand column: level with Waku, inside the Left and Width of the
            // scale group.
            gb_Conc_FFF.Left = gb_Scale_FFF.Left;
            gb_Conc_FFF.Width = gb_Scale_FFF.Width;


            // コンクリート厚（板厚）
            chb_Sute_FFF.Top = chb_SlabT_FGG.Top;
            // Check boxes copy the FGG slab top and bottom check boxes.
            chb_Sute_FFF.Left = chb_SlabT_FGG.Left;
            chb_Wari_FFF.Top = chb_SlabB_FGG.Top;
            chb_Wari_FFF.Left = chb_SlabB_FGG.Left;

            NUDSute_FFF.Top = NUDSlabT_FGG.Top;
            // Top comes from the FGG slab input, while Left and Width come from the scale input so
            // the column lines up with it.
            NUDSute_FFF.Left = nud_Scale_FFF.Left;
            NUDSute_FFF.Width = scalewidth;
            NUDSute_FFF.Height = NUDSlabT_FGG.Height;

            NUDWari_FFF.Top = NUDSlabB_FGG.Top;
            NUDWari_FFF.Left = nud_Scale_FFF.Left;
            NUDWari_FFF.Width = scalewidth;
            NUDWari_FFF.Height = NUDSlabB_FGG.Height;

            lb_Sute_FFF.Top = lb_SlabT_FGG.Top;
            // The label starts right of its input, e.g. Left 100 and Width 60 plus a gap of 5 give
            // 165; the gap is lb_Title_FGG2.Left minus the right edge of nud_W_Title_FGG.
            lb_Sute_FFF.Left = NUDSute_FFF.Left + NUDSute_FFF.Width + titleToKoumokuGap;

            lb_Wari_FFF.Top = lb_SlabB_FGG.Top;
            lb_Wari_FFF.Left = NUDWari_FFF.Left + NUDWari_FFF.Width + titleToKoumokuGap;

            // Only Left is set, copied from whatever Left lb_Wari_FFF2 already has; Top is
            // unchanged.
            lb_Sute_FFF2.Left = lb_Wari_FFF2.Left;

            // コンクリート斜め面
            gb_Kui_FFF.Top = gb_Conc_FFF.Top + gb_Conc_FFF.Height + groupGap;
            // Kui's Top, set just above, reads gb_Conc_FFF.Height, which keeps its existing value,
            // so Conc's height decides where Kui starts.
            gb_Kui_FFF.Left = gb_Conc_FFF.Left;
            gb_Kui_FFF.Width = gb_Conc_FFF.Width;

            // Only Left changes; the next line copies this label's existing Top.
            lb_Kui_FFF1.Left = chb_SlabT_FGG.Left;

            lb_Kui_FFF2.Top = lb_Kui_FFF1.Top;

            // Right-aligned with lb_Scale_FGG.
            lb_Kui_FFF2.Left = lb_Scale_FGG.Left + lb_Scale_FGG.Width - lb_Kui_FFF2.Width;

            // Uses the same Top value as NUDSute_FFF and the scale input's height.
            NUDKui_FFF.Top = NUDSute_FFF.Top;
            NUDKui_FFF.Left = nud_Scale_FFF.Left;
            NUDKui_FFF.Width = scalewidth;
            NUDKui_FFF.Height = nud_Scale_FFF.Height;

            // Trailing label is placed to the right of the input with the same gap as the Conc
            // labels.
            lb_Kui_FFF3.Top = lb_Sute_FFF.Top;
            lb_Kui_FFF3.Left = NUDKui_FFF.Left + NUDKui_FFF.Width + titleToKoumokuGap;


            // ハンチ領域（傾斜）
            gb_Hige_FFF.Top = gb_Kui_FFF.Top + gb_Kui_FFF.Height + groupGap;
            // Hige goes groupGap below Kui, using Kui's existing Height.
            gb_Hige_FFF.Left = gb_Kui_FFF.Left;
            gb_Hige_FFF.Width = gb_Kui_FFF.Width;

            // Row copies Top from the Kui label and Left from the FGG slab-top check box.
            lb_HigeU_FFF1.Top = lb_Kui_FFF1.Top; //"上側：";
            lb_HigeU_FFF1.Left = chb_SlabT_FGG.Left;

            // The upper input reuses NUDSute_FFF's slot, while the lower input reuses
            // NUDWari_FFF's.
            NUDHigeU_FFF.Top = NUDSute_FFF.Top;
            NUDHigeU_FFF.Left = NUDSute_FFF.Left;
            NUDHigeU_FFF.Width = scalewidth;
            NUDHigeU_FFF.Height = nud_Scale_FFF.Height;

            lb_HigeU_FFF2.Top = lb_Sute_FFF.Top;
            lb_HigeU_FFF2.Left = lb_Sute_FFF.Left;

            // Only Left is set; Top stays as it is.
            lb_HigeD_FFF1.Left = chb_SlabT_FGG.Left;

            NUDHigeD_FFF.Top = NUDWari_FFF.Top;
            NUDHigeD_FFF.Left = NUDWari_FFF.Left;
            NUDHigeD_FFF.Width = scalewidth;
            NUDHigeD_FFF.Height = nud_Scale_FFF.Height;

            // The trailing label shares lb_Wari_FFF's slot.
            lb_HigeD_FFF2.Top = lb_Wari_FFF.Top;
            lb_HigeD_FFF2.Left = lb_Wari_FFF.Left;

            // 筋比
            gb_SunpoRitu_FFF.Top = gb_Kaburi_FFF.Top + gb_Kaburi_FFF.Height + groupGap;
            // SunpoRitu goes groupGap below Kaburi, so this depends on Kaburi's Top computed
            // earlier.
            gb_SunpoRitu_FFF.Left = gb_Kaburi_FFF.Left;
            gb_SunpoRitu_FFF.Width = gb_Kaburi_FFF.Width;

            // 主筋（主鉄筋）
            lb_SunR_FFF8.Top = chb_Fugo_FFF.Top;
            // The first row puts a label at the check-box Top of the fugo row, in lb_Hokyo1_FFF1's
            // column.
            lb_SunR_FFF8.Left = lb_Hokyo1_FFF1.Left;

            // Copies nud_H_Fugo_FFF, which itself came from the FGG width input.
            nud_SunR_FFF4.Top = nud_H_Fugo_FFF.Top;
            nud_SunR_FFF4.Left = nud_H_Fugo_FFF.Left;
            nud_SunR_FFF4.Width = nud_H_Fugo_FFF.Width;
            nud_SunR_FFF4.Height = nud_H_Fugo_FFF.Height;

            lb_SunR_FFF10.Top = lb_Fugo_FFF3.Top;
            lb_SunR_FFF10.Left = lb_Fugo_FFF3.Left;

            // 主筋（主鉄筋）
            chb_SunR_FFF1.Top = chb_Ritu_FFF.Top;
            // Check boxes in this group share lb_Hokyo1_FFF1's Left.
            chb_SunR_FFF1.Left = lb_Hokyo1_FFF1.Left;

            lb_SunR_FFF2.Top = lb_Ritu_FFF2.Top;
            lb_SunR_FFF2.Left = lb_Ritu_FFF2.Left;

            // Later rows take Left, Width and Height from nud_SunR_FFF1, so this input sets the
            // group's column.
            nud_SunR_FFF1.Top = nud_H_Ritu_FFF.Top;
            nud_SunR_FFF1.Left = nud_H_Ritu_FFF.Left;
            nud_SunR_FFF1.Width = nud_H_Ritu_FFF.Width;
            nud_SunR_FFF1.Height = nud_H_Ritu_FFF.Height;

            lb_SunR_FFF3.Top = lb_Ritu_FFF3.Top;
            lb_SunR_FFF3.Left = lb_SunR_FFF3.Left;

            // 主筋（主鉄筋）
            chb_SunR_FFF2.Top = chb_Hei_FFF.Top;
            chb_SunR_FFF2.Left = lb_Hokyo1_FFF1.Left;

            lb_SunR_FFF4.Top = lb_Hei_FFF2.Top;
            // Labels in the second column line up on lb_SunR_FFF2's Left.
            lb_SunR_FFF4.Left = lb_SunR_FFF2.Left;

            nud_SunR_FFF2.Top = nud_H_Hei_FFF.Top;
            nud_SunR_FFF2.Left = nud_SunR_FFF1.Left;
            nud_SunR_FFF2.Width = nud_SunR_FFF1.Width;
            nud_SunR_FFF2.Height = nud_SunR_FFF1.Height;

            lb_SunR_FFF5.Top = lb_Hei_FFF3.Top;
            // Trailing labels line up on lb_SunR_FFF3's Left.
            lb_SunR_FFF5.Left = lb_SunR_FFF3.Left;


            // 主筋（主鉄筋）
            chb_SunR_FFF3.Top = lb_Hokyo1_FFF1.Top;
            // Uses the label's Top rather than a check box's Top for this row.
            chb_SunR_FFF3.Left = lb_Hokyo1_FFF1.Left;

            lb_SunR_FFF6.Top = lb_Hokyo1_FFF1.Top;
            lb_SunR_FFF6.Left = lb_SunR_FFF2.Left;

            // Vertical position follows the かぶり row in gb_Waku_FFF.
            nud_SunR_FFF3.Top = nud_H_Hokyo1_FFF.Top;
            nud_SunR_FFF3.Left = nud_SunR_FFF1.Left;
            nud_SunR_FFF3.Width = nud_SunR_FFF1.Width;
            nud_SunR_FFF3.Height = nud_SunR_FFF1.Height;

            lb_SunR_FFF7.Top = lb_Hokyo1_FFF4.Top;
            lb_SunR_FFF7.Left = lb_SunR_FFF3.Left;

            // The last row follows the 細筋 row in gb_Waku_FFF.
            chb_SunR_FFF4.Top = chb_Hokyo2_FFF.Top;
            chb_SunR_FFF4.Left = lb_Hokyo1_FFF1.Left;

            lb_SunR_FFF12.Top = lb_Hokyo2_FFF3.Top;
            lb_SunR_FFF12.Left = lb_SunR_FFF2.Left;

            nud_SunR_FFF5.Top = nud_H_Hokyo2_FFF.Top;
            nud_SunR_FFF5.Left = nud_SunR_FFF1.Left;
            nud_SunR_FFF5.Width = nud_SunR_FFF1.Width;
            nud_SunR_FFF5.Height = nud_SunR_FFF1.Height;

            lb_SunR_FFF13.Top = lb_Hokyo2_FFF4.Top;
            lb_SunR_FFF13.Left = lb_SunR_FFF3.Left;

            // 筋日
            gb_SunpoHei_FFF.Top = gb_SunpoRitu_FFF.Top;
            // Sits beside SunpoRitu in the right-hand column with the same Top and Height; the
            // option button is then placed gbGap below this box's bottom.
            gb_SunpoHei_FFF.Left = gb_Hige_FFF.Left;
            gb_SunpoHei_FFF.Width = gb_Hige_FFF.Width;
            gb_SunpoHei_FFF.Height = gb_SunpoRitu_FFF.Height;

            // 幅
            chb_SunH_FFF1.Top = chb_SunR_FFF1.Top;

            lb_SunH_FFF2.Top = lb_SunR_FFF2.Top;
            // Right-aligned with lb_Scale_FFF so the labels share the scale column's right edge.
            lb_SunH_FFF2.Left = lb_Scale_FFF.Left + lb_Scale_FFF.Width - lb_SunH_FFF2.Width;

            // Inputs in this group sit in the scale column but take their size from nud_SunR_FFF1.
            nud_SunH_FFF1.Top = nud_SunR_FFF1.Top;
            nud_SunH_FFF1.Left = nud_Scale_FFF.Left;
            nud_SunH_FFF1.Width = nud_SunR_FFF1.Width;
            nud_SunH_FFF1.Height = nud_SunR_FFF1.Height;

            lb_SunH_FFF3.Top = lb_SunR_FFF3.Top;
            lb_SunH_FFF3.Left = lb_SunR_FFF3.Left;


            // ピッチ
            chb_SunH_FFF3.Top = chb_SunR_FFF2.Top;

            // Labels share lb_SunH_FFF2's Left, which was right-aligned just above.
            lb_SunH_FFF8.Top = lb_SunR_FFF4.Top;
            lb_SunH_FFF8.Left = lb_SunH_FFF2.Left;

            // Rows mirror the SunpoRitu rows, so both groups line up row by row.
            nud_SunH_FFF3.Top = nud_SunR_FFF2.Top;
            nud_SunH_FFF3.Left = nud_SunH_FFF1.Left;
            nud_SunH_FFF3.Width = nud_SunH_FFF1.Width;
            nud_SunH_FFF3.Height = nud_SunH_FFF1.Height;

            lb_SunH_FFF9.Top = lb_SunR_FFF5.Top;
            lb_SunH_FFF9.Left = lb_SunH_FFF3.Left;


            // かぶり
            chb_SunH_FFF2.Top = chb_SunR_FFF3.Top;

            // This row matches the かぶり row of SunpoRitu.
            lb_SunH_FFF5.Top = lb_SunR_FFF6.Top;
            lb_SunH_FFF5.Left = lb_SunH_FFF2.Left;

            nud_SunH_FFF2.Top = nud_SunR_FFF3.Top;
            nud_SunH_FFF2.Left = nud_SunH_FFF1.Left;
            nud_SunH_FFF2.Width = nud_SunH_FFF1.Width;
            nud_SunH_FFF2.Height = nud_SunH_FFF1.Height;

            // Trailing labels share lb_SunH_FFF3's Left, which in turn matches lb_SunR_FFF3.
            lb_SunH_FFF6.Top = lb_SunR_FFF7.Top;
            lb_SunH_FFF6.Left = lb_SunH_FFF3.Left;

            // オプションボタン
            bt_Option_FFF.Location = new System.Drawing.Point(
                gb_SunpoHei_FFF.Location.X,
                gb_SunpoHei_FFF.Top + gb_SunpoHei_FFF.Height + gbGap
            );

        }
    }
}
