/*
 * Runs the section-list drawing and the layout calculation for the active Revit document from
 * inside a small progress window, which starts the work when it is first activated and closes
 * itself when done. Do_Command saves each category's list-frame setting from the shared static
 * Common state, may read CSV data, narrows the categories for the layout-calculation modes,
 * collects elements in one transaction, and then calls the per-category CreateSheet. CreateSheet
 * fills that category's DrawList grid and computes sizes and list layout. It then either draws
 * directly or passes the detail settings to CreateLayout, which builds a grid, row heights and
 * column widths for each sheet before drawing views. Afterwards sheets are deleted and renumbered,
 * and the shared Common lists are reset or restored in a finally block. Nearly all inputs and
 * outputs pass through Common fields, so the order of calls in Do_Command matters.
 */
using Autodesk.Revit.DB;
using SectionListCommand.CS;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace SectionListCommand;

/// <summary>
/// The form has no public members of its own. Showing it is what starts the work: Load marks it as
/// not yet run, and the first Activated event after that runs Do_Command.
/// </summary>
public class ProgressForm : System.Windows.Forms.Form
{
	/// <summary>
	/// Only Dispose reads this field. InitializeComponent never assigns it, so it stays null and
	/// Dispose skips it.
	/// </summary>
	private IContainer components;

	/// <summary>
	/// Status label. Form_Activated clears its designer text before the work starts, and nothing in
	/// this file writes to it again.
	/// </summary>
	internal Label GuageLbl2;

	/// <summary>
	/// Progress bar. It is reset to 0 before Do_Command runs, and no code in this file advances it.
	/// </summary>
	internal ProgressBar Guage;

	/// <summary>
	/// InitializeComponent has to run first because Init resizes the Guage and GuageLbl2 controls
	/// it creates. Suspending layout around Init keeps the size and position changes from laying
	/// the form out several times.
	/// </summary>
	public ProgressForm()
	{
		InitializeComponent();
		SuspendLayout();
		Init();
		ResumeLayout(performLayout: false);
	}

	/// <summary>
	/// Setting Tag to "Init" is the signal Form_Activated checks, so the command runs only after
	/// the form has loaded.
	/// </summary>
	private void ProgressForm_Load(object sender, EventArgs e)
	{
		base.Tag = "Init";
	}

	/// <summary>
	/// Activated fires each time the window regains focus, including after every message box
	/// Do_Command shows. The Tag check makes sure the long command runs once per form.
	/// </summary>
	private void Form_Activated(object sender, EventArgs e)
	{
		if (base.Tag.ToString() == "Init")
		{
			base.TopMost = true;
			// Tag has to change before Do_Command starts. Otherwise closing any MessageBox opened
			// during the run would reactivate the form and start the whole command again.
			base.Tag = "Conv";
			// Normal and LayoutDraw runs get the drawing title. The three CalcLayout modes get the
			// calculation title.
			if (Common.ComandMode == Common.CommandType.Normal || Common.ComandMode == Common.CommandType.LayoutDraw)
			{
				Text = "<断面表自動作図プログラム(SLM for Revit)>";
			}
			else
			{
				Text = "<レイアウト自動計算>";
			}
			// Do_Command runs synchronously on the UI thread and blocks painting, so the form is
			// repainted and brought forward now, while it can still draw itself.
			Refresh();
			BringToFront();
			Guage.Value = 0;
			GuageLbl2.Text = "";
			// Any exception is caught inside Do_Command, so Close is still reached after a failed
			// run.
			Do_Command();
			// Form_FormClosing does nothing, so this close always goes through.
			Close();
		}
	}

	private void Form_FormClosing(object sender, FormClosingEventArgs e)
	{
	}

	/// <summary>
	/// Both extra values are the current size minus the base size, so the new Size equals the
	/// current Size. For example, a Width of 400 gives extraWidth 12 and a width of 388 + 12 = 400.
	/// In effect the current size becomes the minimum size. TopMost is switched off here, but
	/// Form_Activated turns it back on when the run starts.
	/// </summary>
	private void Init()
	{
		int extraWidth = Width - 388;
		int extraHeight = Height - 107;
		base.TopMost = false;
		MinimumSize = new Size(388 + extraWidth, 107 + extraHeight);
		Size = new Size(388 + extraWidth, 107 + extraHeight);
		// These values override the designer's sizes and positions for the bar and the label.
		Guage.Size = new Size(355, 23);
		Guage.Location = new System.Drawing.Point(7, 10);
		GuageLbl2.Location = new System.Drawing.Point(7, 38);
	}

	/// <summary>
	/// Runs the whole command in the order the Revit work needs: CSV loading, per-mode category
	/// narrowing, element collection and family loading in one transaction, then a CreateSheet pass
	/// for each category flag, then sheet deletion and renumbering in a second transaction. The
	/// finally block resets Common state whether or not an exception occurred.
	/// </summary>
	private void Do_Command()
	{
		// A single Transaction object is created here and reused. It is committed at the end of
		// the first phase, started again inside each CreateSheet call, and started again for the
		// renumbering phase.
		Document document = Common.RevitCommandData.Application.ActiveUIDocument.Document;
		Autodesk.Revit.DB.Transaction transaction = null;
		transaction = new Autodesk.Revit.DB.Transaction(document);
		// Both draw-range lists start empty on every run, so no entries carry over from an earlier
		// command.
		Common.DrawRangeListOld = new List<Common.DrawRangestruct>();
		Common.DrawRangeListNew = new List<Common.DrawRangestruct>();
		// Secondary-member CSV and rebar CSV data are read only when OptionFlag3 is set.
		if (SCNPData.OptionFlag3)
		{
			bool drawSBB = false;
			// drawSBB stays false in the CalcLayout modes, so those runs never read the
			// secondary-beam CSV.
			if (Common.ComandMode == Common.CommandType.Normal)
			{
				drawSBB = Common.DrawSetting_AutoDraw.DrawSBB;
			}
			else if (Common.ComandMode == Common.CommandType.LayoutDraw)
			{
				drawSBB = Common.DrawSetting_SBB.ListFile != Texts.SelectNotDraw;
			}
			if (drawSBB)
			{
				if (Common.CsvFileNameSBB == null || Common.CsvFileNameSBB == "" || !File.Exists(Common.CsvFileNameSBB))
				{
					MessageBox.Show("2次部材断面表CSVファイルを指定してください。", "CSVファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Information);
					Common.DrawSetting_SBB.ListFile = Texts.SelectNotDraw;
				}
				else
				{
					// The list is replaced before reading, so rows from an earlier run are not
					// kept.
					Common.CSV_SBB = new List<Common.KobaStruct_SBB>();
					Common.ReadSBBDataFromCSV(Common.CsvFileNameSBB, ref Common.CSV_SBB);
				}
			}
			// The rebar CSV list is emptied before either file is read. The last argument to
			// ReadRevarDataFromCSV is 0 for the column file and 1 for the girder file.
			Common.CSVRebar = new List<Common.CSVRebarClass>();
			// When RebarPosEven is set, neither rebar CSV is read and CSVRebar stays empty.
			if (!Common.RebarPosEven)
			{
				if (Common.CsvFileNameRebar_Column != null && !(Common.CsvFileNameRebar_Column == "") && File.Exists(Common.CsvFileNameRebar_Column))
				{
					string ErrorString = "";
					// A failed read shows the returned error text but does not stop the command.
					// Drawing goes on with whatever was loaded.
					if (!Common.ReadRevarDataFromCSV(Common.CsvFileNameRebar_Column, ref ErrorString, 0))
					{
						MessageBox.Show(ErrorString, "CSVファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					}
				}
				if (Common.CsvFileNameRebar_Girder != null && !(Common.CsvFileNameRebar_Girder == "") && File.Exists(Common.CsvFileNameRebar_Girder))
				{
					string ErrorString2 = "";
					if (!Common.ReadRevarDataFromCSV(Common.CsvFileNameRebar_Girder, ref ErrorString2, 1))
					{
						MessageBox.Show(ErrorString2, "CSVファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					}
				}
			}
		}
		// These locals keep each category's list-frame choice from before this method changes it.
		// They are used to pick the one category allowed in the calculation modes, and the finally
		// block writes them back for every mode except Normal.
		string listFile_FGG = Common.DrawSetting_FGG.ListFile;
		string listFile_FBB = Common.DrawSetting_FBB.ListFile;
		string listFile_GGG = Common.DrawSetting_GGG.ListFile;
		string listFile_BBB = Common.DrawSetting_BBB.ListFile;
		string listFile_CCC = Common.DrawSetting_CCC.ListFile;
		string listFile_SGG = Common.DrawSetting_SGG.ListFile;
		string listFile_SBB = Common.DrawSetting_SBB.ListFile;
		string listFile_SCC = Common.DrawSetting_SCC.ListFile;
		string listFile_SLA = Common.DrawSetting_SLA.ListFile;
		string listFile_WWW = Common.DrawSetting_WWW.ListFile;
		string listFile_BWW = Common.DrawSetting_BWW.ListFile;
		string listFile_SSS = Common.DrawSetting_SSS.ListFile;
		string listFile_FF1 = Common.DrawSetting_FF1.ListFile;
		string listFile_FF2 = Common.DrawSetting_FF2.ListFile;
		string listFile_RCSS = Common.DrawSetting_RCSS.ListFile;
		string listFile_HECOS = Common.DrawSetting_HECOS.ListFile;
		// Without OptionFlag3, only the saved copies of RCSS, FF2 and FF1 become not-draw. In
		// non-Normal modes the finally block writes these copies back, so those three categories
		// end up switched off there.
		if (!SCNPData.OptionFlag3)
		{
			listFile_RCSS = (listFile_FF2 = (listFile_FF1 = Texts.SelectNotDraw));
		}
		// The delete-id list starts empty on each run.
		Common.DeleteIdList = new List<ElementId>();
		// Both calculation modes work on one category, Common.LayoutCalcCategory. Every other
		// category's frame is cleared below and only the chosen one is put back.
		if (Common.ComandMode == Common.CommandType.CalcLayout1 || Common.ComandMode == Common.CommandType.CalcLayout2)
		{
			// In CalcLayout1 the chosen category must already have a list frame. Returning here
			// happens before the try block, so no transaction is started and the finally cleanup
			// does not run.
			if (Common.ComandMode == Common.CommandType.CalcLayout1)
			{
				if (Common.LayoutCalcCategory == Texts.Category_FGG && Common.DrawSetting_FGG.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_FBB && Common.DrawSetting_FBB.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_GGG && Common.DrawSetting_GGG.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_BBB && Common.DrawSetting_BBB.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_CCC && Common.DrawSetting_CCC.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SGG && Common.DrawSetting_SGG.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SBB && Common.DrawSetting_SBB.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SCC && Common.DrawSetting_SCC.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SLA && Common.DrawSetting_SLA.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_WWW && Common.DrawSetting_WWW.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_BWW && Common.DrawSetting_BWW.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SSS && Common.DrawSetting_SSS.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_FF1 && Common.DrawSetting_FF1.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_FF2 && Common.DrawSetting_FF2.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_RCSS && Common.DrawSetting_RCSS.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
				if (Common.LayoutCalcCategory == Texts.Category_HECOS && Common.DrawSetting_HECOS.ListFile == Texts.SelectNotDraw)
				{
					MessageBox.Show("リスト枠を指定してから再実行してください", "レイアウト符号自動計算");
					return;
				}
			}
			// Every category's list frame except SSS is cleared here, so SSS keeps its current
			// setting in both calculation modes.
			Common.DrawSetting_FGG.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_FBB.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_GGG.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_BBB.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_CCC.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_SGG.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_SBB.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_SCC.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_SLA.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_WWW.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_BWW.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_FF1.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_FF2.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_RCSS.ListFile = Texts.SelectNotDraw;
			Common.DrawSetting_HECOS.ListFile = Texts.SelectNotDraw;
			// CalcLayout1 puts back only the chosen category's saved frame. The checks above have
			// already made sure it is not not-draw.
			if (Common.ComandMode == Common.CommandType.CalcLayout1)
			{
				if (Common.LayoutCalcCategory == Texts.Category_FGG)
				{
					Common.DrawSetting_FGG.ListFile = listFile_FGG;
				}
				if (Common.LayoutCalcCategory == Texts.Category_FBB)
				{
					Common.DrawSetting_FBB.ListFile = listFile_FBB;
				}
				if (Common.LayoutCalcCategory == Texts.Category_GGG)
				{
					Common.DrawSetting_GGG.ListFile = listFile_GGG;
				}
				if (Common.LayoutCalcCategory == Texts.Category_BBB)
				{
					Common.DrawSetting_BBB.ListFile = listFile_BBB;
				}
				if (Common.LayoutCalcCategory == Texts.Category_CCC)
				{
					Common.DrawSetting_CCC.ListFile = listFile_CCC;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SGG)
				{
					Common.DrawSetting_SGG.ListFile = listFile_SGG;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SBB)
				{
					Common.DrawSetting_SBB.ListFile = listFile_SBB;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SCC)
				{
					Common.DrawSetting_SCC.ListFile = listFile_SCC;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SLA)
				{
					Common.DrawSetting_SLA.ListFile = listFile_SLA;
				}
				if (Common.LayoutCalcCategory == Texts.Category_WWW)
				{
					Common.DrawSetting_WWW.ListFile = listFile_WWW;
				}
				if (Common.LayoutCalcCategory == Texts.Category_BWW)
				{
					Common.DrawSetting_BWW.ListFile = listFile_BWW;
				}
				if (Common.LayoutCalcCategory == Texts.Category_SSS)
				{
					Common.DrawSetting_SSS.ListFile = listFile_SSS;
				}
				if (Common.LayoutCalcCategory == Texts.Category_FF1)
				{
					Common.DrawSetting_FF1.ListFile = listFile_FF1;
				}
				if (Common.LayoutCalcCategory == Texts.Category_FF2)
				{
					Common.DrawSetting_FF2.ListFile = listFile_FF2;
				}
				if (Common.LayoutCalcCategory == Texts.Category_RCSS)
				{
					Common.DrawSetting_RCSS.ListFile = listFile_RCSS;
				}
				if (Common.LayoutCalcCategory == Texts.Category_HECOS)
				{
					Common.DrawSetting_HECOS.ListFile = listFile_HECOS;
				}
			}
			else
			{
				if (Common.LayoutCalcCategory == Texts.Category_FGG)
				{
					Common.DrawSetting_FGG.ListFile = listFile_FGG;
					if (Common.DrawSetting_FGG.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_FGG.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_FBB)
				{
					Common.DrawSetting_FBB.ListFile = listFile_FBB;
					if (Common.DrawSetting_FBB.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_FBB.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_GGG)
				{
					Common.DrawSetting_GGG.ListFile = listFile_GGG;
					if (Common.DrawSetting_GGG.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_GGG.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_BBB)
				{
					Common.DrawSetting_BBB.ListFile = listFile_BBB;
					if (Common.DrawSetting_BBB.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_BBB.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_CCC)
				{
					Common.DrawSetting_CCC.ListFile = listFile_CCC;
					if (Common.DrawSetting_CCC.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_CCC.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_SGG)
				{
					Common.DrawSetting_SGG.ListFile = listFile_SGG;
					if (Common.DrawSetting_SGG.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_SGG.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_SBB)
				{
					Common.DrawSetting_SBB.ListFile = listFile_SBB;
					if (Common.DrawSetting_SBB.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_SBB.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_SCC)
				{
					Common.DrawSetting_SCC.ListFile = listFile_SCC;
					if (Common.DrawSetting_SCC.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_SCC.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_SLA)
				{
					Common.DrawSetting_SLA.ListFile = listFile_SLA;
					if (Common.DrawSetting_SLA.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_SLA.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_WWW)
				{
					Common.DrawSetting_WWW.ListFile = listFile_WWW;
					if (Common.DrawSetting_WWW.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_WWW.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_BWW)
				{
					Common.DrawSetting_BWW.ListFile = listFile_BWW;
					if (Common.DrawSetting_BWW.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_BWW.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_SSS)
				{
					Common.DrawSetting_SSS.ListFile = listFile_SSS;
					if (Common.DrawSetting_SSS.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_SSS.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_FF1)
				{
					Common.DrawSetting_FF1.ListFile = listFile_FF1;
					if (Common.DrawSetting_FF1.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_FF1.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_FF2)
				{
					Common.DrawSetting_FF2.ListFile = listFile_FF2;
					if (Common.DrawSetting_FF2.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_FF2.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_RCSS)
				{
					Common.DrawSetting_RCSS.ListFile = listFile_RCSS;
					if (Common.DrawSetting_RCSS.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_RCSS.ListFile = Common.listNames[0];
					}
				}
				if (Common.LayoutCalcCategory == Texts.Category_HECOS)
				{
					Common.DrawSetting_HECOS.ListFile = listFile_HECOS;
					if (Common.DrawSetting_HECOS.ListFile == Texts.SelectNotDraw)
					{
						Common.DrawSetting_HECOS.ListFile = Common.listNames[0];
					}
				}
			}
		}
		// Everything from element collection through renumbering is inside one try block. The
		// catch only logs an error, so a failure in one phase skips the later phases but still
		// reaches the finally cleanup.
		try
		{
			// First transaction: level, element and family loading, plus layout-sheet creation in
			// LayoutDraw mode.
			transaction.Start("Do_Command");
			DateTime getElemStart = DateTime.Now;
			// CalcLayout3 skips element collection and uses whatever data Common already holds
			// from an earlier pass.
			if (Common.ComandMode != Common.CommandType.CalcLayout3)
			{
				// CalcLayout2 asks GetLevel for mode 1. Every other mode asks for mode 0.
				if (Common.ComandMode == Common.CommandType.CalcLayout2)
				{
					GetElement.GetLevel(document, 1);
				}
				else
				{
					GetElement.GetLevel(document, 0);
				}
				// Beams are collected when any beam-based list is active, and that includes the
				// SSS and HECOS lists. The checks below call the other collectors only for the
				// lists that need them, so categories switched off in the calculation modes cost
				// no collection time.
				if (Common.DrawSetting_FGG.ListFile != Texts.SelectNotDraw || Common.DrawSetting_FBB.ListFile != Texts.SelectNotDraw || Common.DrawSetting_GGG.ListFile != Texts.SelectNotDraw || Common.DrawSetting_BBB.ListFile != Texts.SelectNotDraw || Common.DrawSetting_SGG.ListFile != Texts.SelectNotDraw || Common.DrawSetting_SBB.ListFile != Texts.SelectNotDraw || Common.DrawSetting_SSS.ListFile != Texts.SelectNotDraw || Common.DrawSetting_HECOS.ListFile != Texts.SelectNotDraw)
				{
					GetElement.GetBeam(document);
				}
				// Columns are also needed for the SSS, RCSS and both foundation lists, not only
				// for the column lists.
				if (Common.DrawSetting_CCC.ListFile != Texts.SelectNotDraw || Common.DrawSetting_SCC.ListFile != Texts.SelectNotDraw || Common.DrawSetting_SSS.ListFile != Texts.SelectNotDraw || Common.DrawSetting_RCSS.ListFile != Texts.SelectNotDraw || Common.DrawSetting_FF1.ListFile != Texts.SelectNotDraw || Common.DrawSetting_FF2.ListFile != Texts.SelectNotDraw)
				{
					GetElement.GetColumn(document);
				}
				if (Common.DrawSetting_WWW.ListFile != Texts.SelectNotDraw || Common.DrawSetting_BWW.ListFile != Texts.SelectNotDraw)
				{
					GetElement.GetWall(document);
				}
				if (Common.DrawSetting_SLA.ListFile != Texts.SelectNotDraw)
				{
					GetElement.GetSlab(document);
				}
				// SSS needs both brace elements and its own element set.
				if (Common.DrawSetting_SSS.ListFile != Texts.SelectNotDraw)
				{
					GetElement.GetBrace(document);
					GetElement.GetSSS(document);
				}
				if (Common.DrawSetting_FF1.ListFile != Texts.SelectNotDraw || Common.DrawSetting_FF2.ListFile != Texts.SelectNotDraw)
				{
					GetElement.GetKiso(document);
				}
				// If any collector logged messages, one info-level notice is added so the user
				// knows to check the log.
				if (Common.logs.message != null && Common.logs.message.Count > 0)
				{
					Common.AddError(Texts.ErrorMessage_Notice, "", Common.REXErrorLevel.Info);
				}
			}
			// The elapsed time is always measured, but the text is only built when TestTimer is
			// on.
			TimeSpan getElemSpan = DateTime.Now - getElemStart;
			if (Common.TestTimer)
			{
				string getElemTime = MainForm2.IntToStr2(getElemSpan.Hours) + "時間" + MainForm2.IntToStr2(getElemSpan.Minutes) + "分" + MainForm2.IntToStr2(getElemSpan.Seconds) + "秒";
				Common.strGetElem = "部材抽出の所要時間：" + getElemTime;
			}
			// The list frames and families are loaded inside the same open transaction as the
			// element collection.
			SectionListCommand.CS.Sheet.ListLoad(document);
			Common.LoadFamily(document);
			// In LayoutDraw mode the layout sheets are created up front through the overload
			// without a transaction argument, inside this first transaction.
			if (Common.ComandMode == Common.CommandType.LayoutDraw)
			{
				CreateSheet(document);
			}
			transaction.Commit();
			// This one empty list is passed as the vertical layout-number list to every category
			// that has no vertical list of its own. Only GGG, CCC, SGG, RCSS and HECOS pass their
			// own list.
			List<int> emptyLayoutNumTATE = new List<int>();
			DateTime sheetsStart = DateTime.Now;
			// The categories run in a fixed order: FGG, FBB, GGG, BBB, CCC, SCC, SGG, SBB, SLA,
			// WWW, BWW, FF1, FF2, RCSS, HECOS. CCC runs before SCC, and with OptionFlag3 the SCC
			// pass recomputes the CCC grid.
			if (Common.DrawFlg_FGG)
			{
				DateTime startFGG = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_FGG, Common.DrawList_FGG, Common.DrawList_FGG_InfoInd, Common.NameList_FGG, Common.SheetList_FGG, Common.Info_FGG, Common.LayoutNumYOKO_FGG, emptyLayoutNumTATE, Common.Width_FGG, null, Common.SheetRowInfo_FGG, Texts.Category_FGG);
				TimeSpan spanFGG = DateTime.Now - startFGG;
				if (Common.TestTimer)
				{
					string timeFGG = MainForm2.IntToStr2(spanFGG.Hours) + "時間" + MainForm2.IntToStr2(spanFGG.Minutes) + "分" + MainForm2.IntToStr2(spanFGG.Seconds) + "秒";
					Common.strCreateSheet_FGG = "CreateSheet(基礎梁)：" + timeFGG;
				}
			}
			if (Common.DrawFlg_FBB)
			{
				DateTime startFBB = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_FBB, Common.DrawList_FBB, Common.DrawList_FBB_InfoInd, Common.NameList_FBB, Common.SheetList_FBB, Common.Info_FBB, Common.LayoutNumYOKO_FBB, emptyLayoutNumTATE, Common.Width_FBB, null, Common.SheetRowInfo_FBB, Texts.Category_FBB);
				TimeSpan spanFBB = DateTime.Now - startFBB;
				if (Common.TestTimer)
				{
					string timeFBB = MainForm2.IntToStr2(spanFBB.Hours) + "時間" + MainForm2.IntToStr2(spanFBB.Minutes) + "分" + MainForm2.IntToStr2(spanFBB.Seconds) + "秒";
					Common.strCreateSheet_FGG = "CreateSheet(基礎梁)：" + timeFBB;
				}
			}
			if (Common.DrawFlg_GGG)
			{
				DateTime startGGG = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_GGG, Common.DrawList_GGG, Common.DrawList_GGG_InfoInd, Common.NameList_GGG, Common.SheetList_GGG, Common.Info_GGG, Common.LayoutNumYOKO_GGG, Common.LayoutNumTATE_GGG, Common.Width_GGG, null, Common.SheetRowInfo_GGG, Texts.Category_GGG);
				TimeSpan spanGGG = DateTime.Now - startGGG;
				if (Common.TestTimer)
				{
					string timeGGG = MainForm2.IntToStr2(spanGGG.Hours) + "時間" + MainForm2.IntToStr2(spanGGG.Minutes) + "分" + MainForm2.IntToStr2(spanGGG.Seconds) + "秒";
					Common.strCreateSheet_GGG = "CreateSheet(大梁)：" + timeGGG;
				}
			}
			if (Common.DrawFlg_BBB)
			{
				DateTime startBBB = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_BBB, Common.DrawList_BBB, Common.DrawList_BBB_InfoInd, Common.NameList_BBB, Common.SheetList_BBB, Common.Info_BBB, Common.LayoutNumYOKO_BBB, emptyLayoutNumTATE, Common.Width_BBB, null, Common.SheetRowInfo_BBB, Texts.Category_BBB);
				TimeSpan spanBBB = DateTime.Now - startBBB;
				if (Common.TestTimer)
				{
					string timeBBB = MainForm2.IntToStr2(spanBBB.Hours) + "時間" + MainForm2.IntToStr2(spanBBB.Minutes) + "分" + MainForm2.IntToStr2(spanBBB.Seconds) + "秒";
					Common.strCreateSheet_BBB = "CreateSheet(小梁)：" + timeBBB;
				}
			}
			if (Common.DrawFlg_CCC)
			{
				DateTime startCCC = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_CCC, Common.DrawList_CCC, Common.DrawList_CCC_InfoInd, Common.NameList_CCC, Common.SheetList_CCC, Common.Info_CCC, Common.LayoutNumYOKO_CCC, Common.LayoutNumTATE_CCC, Common.Width_CCC, null, Common.SheetRowInfo_CCC, Texts.Category_CCC);
				TimeSpan spanCCC = DateTime.Now - startCCC;
				if (Common.TestTimer)
				{
					string timeCCC = MainForm2.IntToStr2(spanCCC.Hours) + "時間" + MainForm2.IntToStr2(spanCCC.Minutes) + "分" + MainForm2.IntToStr2(spanCCC.Seconds) + "秒";
					Common.strCreateSheet_CCC = "CreateSheet(柱)：" + timeCCC;
				}
			}
			if (Common.DrawFlg_SCC)
			{
				DateTime startSCC = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_SCC, Common.DrawList_SCC, Common.DrawList_SCC_InfoInd, Common.NameList_SCC, Common.SheetList_SCC, Common.Info_SCC, Common.LayoutNumYOKO_SCC, emptyLayoutNumTATE, Common.Width_SCC, null, Common.SheetRowInfo_SCC, Texts.Category_SCC);
				TimeSpan spanSCC = DateTime.Now - startSCC;
				if (Common.TestTimer)
				{
					string timeSCC = MainForm2.IntToStr2(spanSCC.Hours) + "時間" + MainForm2.IntToStr2(spanSCC.Minutes) + "分" + MainForm2.IntToStr2(spanSCC.Seconds) + "秒";
					Common.strCreateSheet_SCC = "CreateSheet(鉄骨柱)：" + timeSCC;
				}
			}
			if (Common.DrawFlg_SGG)
			{
				DateTime startSGG = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_SGG, Common.DrawList_SGG, Common.DrawList_SGG_InfoInd, Common.NameList_SGG, Common.SheetList_SGG, Common.Info_SGG, Common.LayoutNumYOKO_SGG, Common.LayoutNumTATE_SGG, Common.Width_SGG, null, Common.SheetRowInfo_SGG, Texts.Category_SGG);
				TimeSpan spanSGG = DateTime.Now - startSGG;
				if (Common.TestTimer)
				{
					string timeSGG = MainForm2.IntToStr2(spanSGG.Hours) + "時間" + MainForm2.IntToStr2(spanSGG.Minutes) + "分" + MainForm2.IntToStr2(spanSGG.Seconds) + "秒";
					Common.strCreateSheet_SGG = "CreateSheet(鉄骨大梁)：" + timeSGG;
				}
			}
			if (Common.DrawFlg_SBB)
			{
				DateTime startSBB = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_SBB, Common.DrawList_SBB, Common.DrawList_SBB_InfoInd, Common.NameList_SBB, Common.SheetList_SBB, Common.Info_SBB, Common.LayoutNumYOKO_SBB, emptyLayoutNumTATE, Common.Width_SBB, null, Common.SheetRowInfo_SBB, Texts.Category_SBB);
				TimeSpan spanSBB = DateTime.Now - startSBB;
				if (Common.TestTimer)
				{
					string timeSBB = MainForm2.IntToStr2(spanSBB.Hours) + "時間" + MainForm2.IntToStr2(spanSBB.Minutes) + "分" + MainForm2.IntToStr2(spanSBB.Seconds) + "秒";
					Common.strCreateSheet_SGG = "CreateSheet(鉄骨小梁)：" + timeSBB;
				}
			}
			if (Common.DrawFlg_SLA)
			{
				CreateSheet(transaction, document, Common.DrawSetting_SLA, Common.DrawList_SLA, Common.DrawList_SLA_InfoInd, Common.NameList_SLA, Common.SheetList_SLA, Common.Info_SLA, Common.LayoutNumYOKO_SLA, emptyLayoutNumTATE, Common.Width_SLA, null, Common.SheetRowInfo_SLA, Texts.Category_SLA);
			}
			// WWW is the only category that passes a second width array. Every other call passes
			// null for it.
			if (Common.DrawFlg_WWW)
			{
				CreateSheet(transaction, document, Common.DrawSetting_WWW, Common.DrawList_WWW, Common.DrawList_WWW_InfoInd, Common.NameList_WWW, Common.SheetList_WWW, Common.Info_WWW, Common.LayoutNumYOKO_WWW, emptyLayoutNumTATE, Common.Width_WWW1, Common.Width_WWW2, Common.SheetRowInfo_WWW, Texts.Category_WWW);
			}
			if (Common.DrawFlg_BWW)
			{
				CreateSheet(transaction, document, Common.DrawSetting_BWW, Common.DrawList_BWW, Common.DrawList_BWW_InfoInd, Common.NameList_BWW, Common.SheetList_BWW, Common.Info_BWW, Common.LayoutNumYOKO_BWW, emptyLayoutNumTATE, Common.Width_BWW, null, Common.SheetRowInfo_BWW, Texts.Category_BWW);
			}
			if (Common.DrawFlg_FF1)
			{
				CreateSheet(transaction, document, Common.DrawSetting_FF1, Common.DrawList_FF1, Common.DrawList_FF1_InfoInd, Common.NameList_FF1, Common.SheetList_FF1, Common.Info_FF1, Common.LayoutNumYOKO_FF1, emptyLayoutNumTATE, Common.Width_FF1, null, Common.SheetRowInfo_FF1, Texts.Category_FF1);
			}
			if (Common.DrawFlg_FF2)
			{
				CreateSheet(transaction, document, Common.DrawSetting_FF2, Common.DrawList_FF2, Common.DrawList_FF2_InfoInd, Common.NameList_FF2, Common.SheetList_FF2, Common.Info_FF2, Common.LayoutNumYOKO_FF2, emptyLayoutNumTATE, Common.Width_FF2, null, Common.SheetRowInfo_FF2, Texts.Category_FF2);
			}
			if (Common.DrawFlg_RCSS)
			{
				DateTime startRCSS = DateTime.Now;
				CreateSheet(transaction, document, Common.DrawSetting_RCSS, Common.DrawList_RCSS, Common.DrawList_RCSS_InfoInd, Common.NameList_RCSS, Common.SheetList_RCSS, Common.Info_RCSS, Common.LayoutNumYOKO_RCSS, Common.LayoutNumTATE_RCSS, Common.Width_RCSS, null, Common.SheetRowInfo_RCSS, Texts.Category_RCSS);
				TimeSpan spanRCSS = DateTime.Now - startRCSS;
				if (Common.TestTimer)
				{
					string timeRCSS = MainForm2.IntToStr2(spanRCSS.Hours) + "時間" + MainForm2.IntToStr2(spanRCSS.Minutes) + "分" + MainForm2.IntToStr2(spanRCSS.Seconds) + "秒";
					Common.strCreateSheet_SGG = "CreateSheet(RCSS)：" + timeRCSS;
				}
			}
			if (Common.DrawFlg_HECOS)
			{
				CreateSheet(transaction, document, Common.DrawSetting_HECOS, Common.DrawList_HECOS, Common.DrawList_HECOS_InfoInd, Common.NameList_HECOS, Common.SheetList_HECOS, Common.Info_HECOS, Common.LayoutNumYOKO_HECOS, Common.LayoutNumTATE_HECOS, Common.Width_HECOS, null, Common.SheetRowInfo_HECOS, Texts.Category_HECOS);
			}
			// Total time for all per-category passes, recorded only when TestTimer is on.
			TimeSpan sheetsSpan = DateTime.Now - sheetsStart;
			if (Common.TestTimer)
			{
				string sheetsTime = MainForm2.IntToStr2(sheetsSpan.Hours) + "時間" + MainForm2.IntToStr2(sheetsSpan.Minutes) + "分" + MainForm2.IntToStr2(sheetsSpan.Seconds) + "秒";
				Common.strCreateSheet = "断面表作図の所要時間：" + sheetsTime;
			}
			// In the two drawing modes, DeleteUnnecessaryViewDrafting runs after every category
			// has finished. It is given the transaction so it can run its own changes.
			if (Common.ComandMode == Common.CommandType.Normal || Common.ComandMode == Common.CommandType.LayoutDraw)
			{
				SectionListCommand.CS.Sheet.DeleteUnnecessaryViewDrafting(document, transaction);
			}
			if (Common.ComandMode == Common.CommandType.Normal || Common.ComandMode == Common.CommandType.LayoutDraw)
			{
				// Second transaction: sheet deletion and renumbering. It runs only in the two
				// drawing modes, so the calculation modes never renumber sheets.
				transaction.Start("Do_Command");
				// sheetNumber starts at 1 and is passed by ref, so each ChangeSheetNumber call
				// continues numbering where the previous category stopped. The final call with an
				// empty category and layoutFlag numbers the layout sheets last.
				int sheetNumber = 1;
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_FGG, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_FBB, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_GGG, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_BBB, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_CCC, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_SGG, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_SBB, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_SCC, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_SLA, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_WWW, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_BWW, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_SSS, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_FF1, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_FF2, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_RCSS, document);
				SectionListCommand.CS.Sheet.Delete_Sheet(Common.SheetList_HECOS, document);
				// Layout sheet numbers are set before the category numbering, and only in
				// LayoutDraw with OptionFlag3.
				if (SCNPData.OptionFlag3 && Common.ComandMode == Common.CommandType.LayoutDraw)
				{
					SectionListCommand.CS.Sheet.SetLayoutSheetNumber(document);
				}
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_FGG, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_FBB, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_GGG, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_BBB, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_CCC, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_SGG, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_SBB, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_SCC, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_SLA, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_WWW, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_BWW, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_SSS, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_FF1, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_FF2, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_RCSS, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber(Texts.Category_HECOS, document, ref sheetNumber);
				SectionListCommand.CS.Sheet.ChangeSheetNumber("", document, ref sheetNumber, layoutFlag: true);
				// SetSheetNumber advances Common.DrawSetting_Common.SheetNumber itself through
				// ref, so the shared setting holds the next number once all categories have been
				// passed.
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_FGG, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_FBB, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_GGG, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_BBB, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_CCC, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_SGG, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_SBB, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_SCC, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_SLA, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_WWW, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_BWW, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_SSS, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_FF1, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_FF2, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_RCSS, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber(Texts.Category_HECOS, document, ref Common.DrawSetting_Common.SheetNumber);
				SectionListCommand.CS.Sheet.SetSheetNumber("", document, ref Common.DrawSetting_Common.SheetNumber, layoutFlag: true);
				// Collects every title-block family type in the document. First() throws
				// InvalidOperationException when there is none, and that lands in the catch below.
				IEnumerable<FamilySymbol> titleBlocks = from elem in new FilteredElementCollector(document).OfClass(typeof(FamilySymbol)).OfCategory(BuiltInCategory.OST_TitleBlocks)
					let type = elem as FamilySymbol
					select type;
				// Creates a temporary sheet from the first title block and deletes it at once,
				// regenerating after each of the 12 iterations. The loop leaves the number of
				// sheets unchanged.
				for (int i = 1; i <= 12; i++)
				{
					ViewSheet sheetTemp = ViewSheet.Create(document, titleBlocks.First().Id);
					document.Delete(sheetTemp.Id);
					document.Regenerate();
				}
				transaction.Commit();
			}
		}
		catch (Exception ex)
		{
			// Exceptions are logged with their message and not rethrown, so the form still closes
			// normally after a failure.
			Common.AddError("", string.Format("{0} エラーメッセージ:{1}", Texts.ErrorMessage_Error, ex.Message), Common.REXErrorLevel.Error);
		}
		finally
		{
			// If a phase threw while its transaction was open, the work done so far is committed,
			// not rolled back.
			if (transaction.GetStatus() == TransactionStatus.Started)
			{
				transaction.Commit();
			}
			// In both drawing modes the per-category Info lists are replaced with empty ones so
			// the next run starts clean. The calculation modes keep them for the following steps.
			if (Common.ComandMode != Common.CommandType.CalcLayout1 && Common.ComandMode != Common.CommandType.CalcLayout2 && Common.ComandMode != Common.CommandType.CalcLayout3)
			{
				Common.Info_FGG = new List<Common.Infostruct>();
				Common.Info_FBB = new List<Common.Infostruct>();
				Common.Info_GGG = new List<Common.Infostruct>();
				Common.Info_BBB = new List<Common.Infostruct>();
				Common.Info_CCC = new List<Common.Infostruct>();
				Common.Info_SGG = new List<Common.Infostruct>();
				Common.Info_SBB = new List<Common.Infostruct>();
				Common.Info_SCC = new List<Common.Infostruct>();
				Common.Info_SLA = new List<Common.Infostruct>();
				Common.Info_WWW = new List<Common.Infostruct>();
				Common.Info_BWW = new List<Common.Infostruct>();
				Common.Info_FF1 = new List<Common.Infostruct>();
				Common.Info_FF2 = new List<Common.Infostruct>();
				Common.Info_RCSS = new List<Common.Infostruct>();
				Common.Info_HECOS = new List<Common.Infostruct>();
				// SSS items are appended to Info_SSS_Layout before Info_SSS is cleared, so
				// Info_SSS_Layout builds up across drawing runs.
				foreach (Common.Infostruct item in Common.Info_SSS)
				{
					Common.Info_SSS_Layout.Add(item);
				}
				Common.Info_SSS = new List<Common.Infostruct>();
			}
			if (Common.ComandMode != Common.CommandType.Normal)
			{
				Common.SheetList_FGG.Clear();
				Common.SheetList_FBB.Clear();
				Common.SheetList_GGG.Clear();
				Common.SheetList_BBB.Clear();
				Common.SheetList_CCC.Clear();
				Common.SheetList_SGG.Clear();
				Common.SheetList_SBB.Clear();
				Common.SheetList_SCC.Clear();
				Common.SheetList_SLA.Clear();
				Common.SheetList_WWW.Clear();
				Common.SheetList_BWW.Clear();
				Common.SheetList_SSS.Clear();
				Common.SheetList_FF1.Clear();
				Common.SheetList_FF2.Clear();
				Common.SheetList_RCSS.Clear();
				Common.SheetList_HECOS.Clear();
				Common.SheetList_Layout.Clear();
				Common.DrawSetting_FGG.ListFile = listFile_FGG;
				Common.DrawSetting_FBB.ListFile = listFile_FBB;
				Common.DrawSetting_GGG.ListFile = listFile_GGG;
				Common.DrawSetting_BBB.ListFile = listFile_BBB;
				Common.DrawSetting_CCC.ListFile = listFile_CCC;
				Common.DrawSetting_SGG.ListFile = listFile_SGG;
				Common.DrawSetting_SBB.ListFile = listFile_SBB;
				Common.DrawSetting_SCC.ListFile = listFile_SCC;
				Common.DrawSetting_SLA.ListFile = listFile_SLA;
				Common.DrawSetting_WWW.ListFile = listFile_WWW;
				Common.DrawSetting_BWW.ListFile = listFile_BWW;
				Common.DrawSetting_SSS.ListFile = listFile_SSS;
				Common.DrawSetting_FF1.ListFile = listFile_FF1;
				Common.DrawSetting_FF2.ListFile = listFile_FF2;
				Common.DrawSetting_RCSS.ListFile = listFile_RCSS;
				Common.DrawSetting_HECOS.ListFile = listFile_HECOS;
			}
		}
	}

	/// <summary>
	/// Draws one category. It may first fill DrawList from the types chosen in the detail settings,
	/// then creates the sheet, computes section sizes and the list layout, and finally draws
	/// through either ViewLayout_* or CreateLayout. It returns false when sheet creation, size
	/// calculation or view creation fails. Exceptions are logged and the current result is
	/// returned.
	/// </summary>
	private bool CreateSheet(Autodesk.Revit.DB.Transaction transaction, Document doc, Common.DrawSettingStruct set, ElementId[,] DrawList, int[,] DrawList_InfoInd, List<string> NameList, List<ElementId> SheetList, List<Common.Infostruct> Info, List<int> LayoutNumYOKO, List<int> LayoutNumTATE, double[] WidthList1, double[] WidthList2, Common.SheetRowInfo[] SheetRowInfo, string category)
	{
		bool result = true;
		// Each work array has the same two dimensions as DrawList. GetUpperBound plus one is the
		// length of that dimension.
		int[,] N_Width = new int[DrawList.GetUpperBound(0) + 1, DrawList.GetUpperBound(1) + 1];
		int[,] N_Width_CCC = new int[DrawList.GetUpperBound(0) + 1, DrawList.GetUpperBound(1) + 1];
		int[,] LayoutNumY = new int[DrawList.GetUpperBound(0) + 1, DrawList.GetUpperBound(1) + 1];
		int[,] LayoutNumX = new int[DrawList.GetUpperBound(0) + 1, DrawList.GetUpperBound(1) + 1];
		if (SCNPData.OptionFlag3 && category == Texts.Category_SCC)
		{
			N_Width_CCC = new int[Common.DrawList_CCC.GetUpperBound(0) + 1, Common.DrawList_CCC.GetUpperBound(1) + 1];
		}
		try
		{
			List<Common.DetailSettingStruct> detailInfo = new List<Common.DetailSettingStruct>();
			List<string> layoutFugouNames = new List<string>();
			List<string> layoutFloorNames = new List<string>();
			// Sorts the category's detail settings in place in Common and picks the matching
			// layout symbol and floor name lists. A category not listed here keeps the empty lists
			// made above.
			if (category == Texts.Category_FGG)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_FGG);
				detailInfo = Common.DetailInfo_FGG;
				layoutFugouNames = Common.LayoutFugouNames_FGG;
				layoutFloorNames = Common.LayoutFloorNames_FGG;
			}
			else if (category == Texts.Category_FBB)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_FBB);
				detailInfo = Common.DetailInfo_FBB;
				layoutFugouNames = Common.LayoutFugouNames_FBB;
				layoutFloorNames = Common.LayoutFloorNames_FBB;
			}
			else if (category == Texts.Category_GGG)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_GGG);
				detailInfo = Common.DetailInfo_GGG;
				layoutFugouNames = Common.LayoutFugouNames_GGG;
				layoutFloorNames = Common.LayoutFloorNames_GGG;
			}
			else if (category == Texts.Category_BBB)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_BBB);
				detailInfo = Common.DetailInfo_BBB;
				layoutFugouNames = Common.LayoutFugouNames_BBB;
				layoutFloorNames = Common.LayoutFloorNames_BBB;
			}
			else if (category == Texts.Category_CCC)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_CCC);
				detailInfo = Common.DetailInfo_CCC;
				layoutFugouNames = Common.LayoutFugouNames_CCC;
				layoutFloorNames = Common.LayoutFloorNames_CCC;
			}
			else if (category == Texts.Category_SGG)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_SGG);
				detailInfo = Common.DetailInfo_SGG;
				layoutFugouNames = Common.LayoutFugouNames_SGG;
				layoutFloorNames = Common.LayoutFloorNames_SGG;
			}
			else if (category == Texts.Category_SBB)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_SBB);
				detailInfo = Common.DetailInfo_SBB;
				layoutFugouNames = Common.LayoutFugouNames_SBB;
				layoutFloorNames = Common.LayoutFloorNames_SBB;
			}
			else if (category == Texts.Category_SCC)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_SCC);
				detailInfo = Common.DetailInfo_SCC;
				layoutFugouNames = Common.LayoutFugouNames_SCC;
				layoutFloorNames = Common.LayoutFloorNames_SCC;
			}
			else if (category == Texts.Category_WWW)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_WWW);
				detailInfo = Common.DetailInfo_WWW;
				layoutFugouNames = Common.LayoutFugouNames_WWW;
				layoutFloorNames = Common.LayoutFloorNames_WWW;
			}
			else if (category == Texts.Category_BWW)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_BWW);
				detailInfo = Common.DetailInfo_BWW;
				layoutFugouNames = Common.LayoutFugouNames_BWW;
				layoutFloorNames = Common.LayoutFloorNames_BWW;
			}
			else if (category == Texts.Category_SLA)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_SLA);
				detailInfo = Common.DetailInfo_SLA;
				layoutFugouNames = Common.LayoutFugouNames_SLA;
				layoutFloorNames = Common.LayoutFloorNames_SLA;
			}
			else if (category == Texts.Category_SSS)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_SSS);
				detailInfo = Common.DetailInfo_SSS;
				layoutFugouNames = Common.LayoutFugouNames_SSS;
				layoutFloorNames = Common.LayoutFloorNames_SSS;
			}
			else if (category == Texts.Category_FF1)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_FF1);
				detailInfo = Common.DetailInfo_FF1;
				layoutFugouNames = Common.LayoutFugouNames_FF1;
				layoutFloorNames = Common.LayoutFloorNames_FF1;
			}
			else if (category == Texts.Category_FF2)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_FF2);
				detailInfo = Common.DetailInfo_FF2;
				layoutFugouNames = Common.LayoutFugouNames_FF2;
				layoutFloorNames = Common.LayoutFloorNames_FF2;
			}
			else if (category == Texts.Category_RCSS)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_RCSS);
				detailInfo = Common.DetailInfo_RCSS;
				layoutFugouNames = Common.LayoutFugouNames_RCSS;
				layoutFloorNames = Common.LayoutFloorNames_RCSS;
			}
			else if (category == Texts.Category_HECOS)
			{
				Common.SortDetailInfo(ref Common.DetailInfo_HECOS);
				detailInfo = Common.DetailInfo_HECOS;
				layoutFugouNames = Common.LayoutFugouNames_HECOS;
				layoutFloorNames = Common.LayoutFloorNames_HECOS;
			}
			// In Normal mode a category with no detail info, or in layout mode 1 with no detail
			// entries, is skipped with a warning. It returns true so that is not reported as a
			// drawing error.
			if (Common.ComandMode == Common.CommandType.Normal && (detailInfo == null || (set.LayoutMode == 1 && detailInfo.Count == 0)))
			{
				Common.AddError(Texts.ErrorMessage_Warning, category + Texts.WarningMessage_NotDraw1, Common.REXErrorLevel.Warning);
				return true;
			}
			// In LayoutDraw with OptionFlag3, DrawList is filled in advance from cells whose type
			// name is explicitly chosen, that is anything other than "自動". The first Info with
			// that TypeName fills the cell.
			if (Common.ComandMode == Common.CommandType.LayoutDraw && SCNPData.OptionFlag3)
			{
				// FGG, FBB and BBB store their detail cells as one flat Column list, so cell (j,
				// k) is read at j*ColumnCount+k. For example, ColumnCount 4, row 1 and column 2
				// read Column[6]. Every such cell is written to grid row 1.
				if (category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_BBB || (category == Texts.Category_SBB && !SCNPData.OptionFlag3))
				{
					for (int i = 0; i < detailInfo.Count; i++)
					{
						for (int j = 0; j < detailInfo[i].Row.Count; j++)
						{
							for (int k = 0; k < detailInfo[i].Row[j].Type_Instance_Name.Count; k++)
							{
								if (!(detailInfo[i].Row[j].Type_Instance_Name[k] == "自動"))
								{
									int drawCol = -1;
									int drawRow = 1;
									for (int l = 0; l < NameList.Count; l++)
									{
										if (NameList[l] == detailInfo[i].Column[j * detailInfo[i].ColumnCount + k].Name)
										{
											drawCol = l;
											break;
										}
									}
									if (drawCol >= 0 && drawRow >= 0)
									{
										for (int m = 0; m < Info.Count; m++)
										{
											if (Info[m].TypeName == detailInfo[i].Row[j].Type_Instance_Name[k])
											{
												DrawList[drawRow, drawCol] = Info[m].eID;
												DrawList_InfoInd[drawRow, drawCol] = m;
												break;
											}
										}
									}
								}
							}
						}
					}
				}
				else
				{
					// Other categories find the grid column by matching the symbol name in
					// NameList and the grid row by matching the floor name in SheetRowInfo from
					// index 1 upward. Both have to be found before a cell is written.
					for (int n = 0; n < detailInfo.Count; n++)
					{
						for (int rowNo = 0; rowNo < detailInfo[n].Row.Count; rowNo++)
						{
							for (int colNo = 0; colNo < detailInfo[n].Row[rowNo].Type_Instance_Name.Count; colNo++)
							{
								if (!(detailInfo[n].Row[rowNo].Type_Instance_Name[colNo] == "自動"))
								{
									int nameCol = -1;
									int floorRow = -1;
									for (int nameNo = 0; nameNo < NameList.Count; nameNo++)
									{
										if (NameList[nameNo] == detailInfo[n].Column[colNo].Name)
										{
											nameCol = nameNo;
											break;
										}
									}
									for (int sheetRowNo = 1; sheetRowNo < SheetRowInfo.Count(); sheetRowNo++)
									{
										if (SheetRowInfo[sheetRowNo].floorName1 == detailInfo[n].Row[rowNo].Name1)
										{
											floorRow = sheetRowNo;
											break;
										}
									}
									if (nameCol >= 0 && floorRow >= 0)
									{
										for (int infoNo = 0; infoNo < Info.Count; infoNo++)
										{
											if (Info[infoNo].TypeName == detailInfo[n].Row[rowNo].Type_Instance_Name[colNo])
											{
												DrawList[floorRow, nameCol] = Info[infoNo].eID;
												DrawList_InfoInd[floorRow, nameCol] = infoNo;
												break;
											}
										}
									}
								}
							}
						}
					}
				}
			}
			// Each category pass runs in its own start/commit cycle of the shared transaction.
			transaction.Start("Do_Command");
			// A new sheet is created only when neither of these is true: Normal mode with
			// LayoutMode 1, or LayoutDraw mode, where Do_Command has already created the sheets.
			// In those two cases result stays true.
			if (Common.ComandMode != Common.CommandType.Normal || set.LayoutMode != 1)
			{
				if (Common.ComandMode != Common.CommandType.LayoutDraw)
				{
					result = SectionListCommand.CS.Sheet.Create_Sheet(set.ListFile, 1, category, doc, 0);
				}
			}
			// When sheet creation fails, the open transaction is committed and nothing more is
			// drawn for this category. The method then returns false.
			if (!result)
			{
				Common.AddError(Texts.ErrorMessage_Error, Texts.ErrorMessage_SheetDelNG, Common.REXErrorLevel.Error);
				if (transaction.GetStatus() == TransactionStatus.Started)
				{
					transaction.Commit();
				}
			}
			else
			{
				if (Common.ComandMode == Common.CommandType.Normal || Common.ComandMode == Common.CommandType.LayoutDraw)
				{
					// Dimensions are copied for the listed beam and column categories when any
					// dimension side is enabled. WWW and RCSS count only with OptionFlag3, and WWW
					// with OptionFlag3 needs no side flag at all.
					if ((category == Texts.Category_CCC || category == Texts.Category_SCC || category == Texts.Category_GGG || category == Texts.Category_BBB || category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_SGG || category == Texts.Category_SBB || (category == Texts.Category_WWW && SCNPData.OptionFlag3) || category == Texts.Category_HECOS || (category == Texts.Category_RCSS && SCNPData.OptionFlag3)) && (set.Dim_Up || set.Dim_Down || set.Dim_Left || set.Dim_Right || (category == Texts.Category_WWW && SCNPData.OptionFlag3)))
					{
						SectionListCommand.CS.Sheet.DuplicateDimension(category, doc, set);
					}
					// Foundation lists always get their dimensions copied.
					if (category == Texts.Category_FF1 || category == Texts.Category_FF2)
					{
						SectionListCommand.CS.Sheet.DuplicateDimension(category, doc, set);
					}
				}
				// result is reset because sheet creation may have left it unchanged. The size
				// calculation below overwrites it.
				result = true;
				if (category == Texts.Category_SSS)
				{
					result = SectionListCommand.CS.Sheet.Set_Danmen_Size_SSS(category, Info, ref SheetRowInfo, DrawList, DrawList_InfoInd, set, doc);
				}
				else if ((Common.ComandMode != Common.CommandType.CalcLayout2 && !SCNPData.OptionFlag3) || SCNPData.OptionFlag3 || SCNPData.OptionFlag4)
				{
					if (category == Texts.Category_CCC || category == Texts.Category_SCC || category == Texts.Category_RCSS)
					{
						// Column lists use the column size routine. It also fills N_Width and the
						// LayoutNumY and LayoutNumX grids, which ReSetDrawInfo_Col reads later for
						// SCC.
						result = SectionListCommand.CS.Sheet.Set_Danmen_Size_Col(category, ref Info, ref SheetRowInfo, ref WidthList1, ref DrawList, ref DrawList_InfoInd, set, doc, ref N_Width, ref LayoutNumY, ref LayoutNumX);
						if (SCNPData.OptionFlag3 && category == Texts.Category_SCC)
						{
							// With OptionFlag3, an SCC pass also recomputes the CCC grid in Common
							// and overwrites result with that outcome. The SRC columns found in
							// Info_CCC are then appended to Info_SRC.
							result = SectionListCommand.CS.Sheet.Set_Danmen_Size_Col(Texts.Category_CCC, ref Common.Info_CCC, ref Common.SheetRowInfo_CCC, ref Common.Width_CCC, ref Common.DrawList_CCC, ref Common.DrawList_CCC_InfoInd, Common.DrawSetting_CCC, doc, ref N_Width_CCC, ref LayoutNumY, ref LayoutNumX);
							Common.Info_SRC.AddRange(Common.Info_CCC.Where((Common.Infostruct vv) => vv.IsSRCColumn()));
						}
					}
					else if (category == Texts.Category_GGG || category == Texts.Category_BBB || category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_SGG || category == Texts.Category_HECOS || category == Texts.Category_SBB)
					{
						if (SCNPData.OptionFlag3 && category == Texts.Category_SBB)
						{
							result = SectionListCommand.CS.Sheet.Set_Danmen_Size_SBB(category, Info, ref SheetRowInfo, ref WidthList1, ref WidthList2, DrawList, DrawList_InfoInd, set, doc, SheetList);
						}
						else if (category == Texts.Category_HECOS)
						{
							result = SectionListCommand.CS.Sheet.Set_Danmen_Size_Gir(category, Info, ref SheetRowInfo, ref WidthList1, DrawList, DrawList_InfoInd, set, doc);
						}
						else
						{
							result = SectionListCommand.CS.Sheet.Set_Danmen_Size_Gir(category, Info, ref SheetRowInfo, ref WidthList1, DrawList, DrawList_InfoInd, set, doc);
						}
					}
					else if (category == Texts.Category_FF1 || category == Texts.Category_FF2)
					{
						result = SectionListCommand.CS.Sheet.Set_Danmen_Size_Kiso(category, Info, ref SheetRowInfo, ref WidthList1, DrawList, DrawList_InfoInd, set, doc);
					}
					else if (Common.ComandMode == Common.CommandType.Normal && SCNPData.OptionFlag3 && (category == Texts.Category_WWW || category == Texts.Category_BWW))
					{
						result = SectionListCommand.CS.Sheet.Set_Danmen_Size_Wall_SLM(category, Info, ref SheetRowInfo, ref WidthList1, ref WidthList2, DrawList, DrawList_InfoInd, set, doc, SheetList);
					}
					else
					{
						result = SectionListCommand.CS.Sheet.Set_Danmen_Size_Wall_Slab(category, Info, ref SheetRowInfo, ref WidthList1, ref WidthList2, DrawList, DrawList_InfoInd, set, doc, SheetList);
					}
				}
				// A failed size calculation is reported in every mode except CalcLayout2.
				// CalcLayout2 goes on to layout whatever result it got.
				if (Common.ComandMode != Common.CommandType.CalcLayout2 && !result)
				{
					Common.AddError(Texts.ErrorMessage_Error, category + Texts.ErrorMessage_CalcDanmenNG, Common.REXErrorLevel.Error);
					if (transaction.GetStatus() == TransactionStatus.Started)
					{
						transaction.Commit();
					}
				}
				else
				{
					if (SCNPData.OptionFlag3 || SCNPData.OptionFlag4)
					{
						Common.CheckHasDifferentSection(Info, DrawList, DrawList_InfoInd, ref SheetRowInfo);
					}
					// ListLayout works from the filled grid and the widths, writing the sheet
					// layout into the shared lists that it receives by reference.
					SectionListCommand.CS.Sheet.ListLayout(ref DrawList, SheetList, ref WidthList1, ref SheetRowInfo, set, category, NameList, doc, ref DrawList_InfoInd, LayoutNumYOKO, LayoutNumTATE);
					// This needs the N_Width and layout-number grids that Set_Danmen_Size_Col
					// filled for SCC above.
					if (SCNPData.OptionFlag3 && category == Texts.Category_SCC)
					{
						SectionListCommand.CS.Sheet.ReSetDrawInfo_Col(category, set, N_Width, ref Info, ref DrawList, DrawList_InfoInd, LayoutNumY, LayoutNumX);
					}
					// Only Normal mode creates the drafting views here. If that fails, the
					// transaction is committed and the method returns before any layout.
					if (Common.ComandMode == Common.CommandType.Normal)
					{
						result = SectionListCommand.CS.Sheet.Create_ViewDrafting(doc, Info, DrawList, SheetRowInfo, category, transaction, set);
						if (!result)
						{
							Common.AddError(Texts.ErrorMessage_Error, category + Texts.ErrorMessage_ViewDelNG, Common.REXErrorLevel.Error);
							if (transaction.GetStatus() == TransactionStatus.Started)
							{
								transaction.Commit();
							}
							return result;
						}
					}
					// The drawing modes keep this pass's changes. The calculation modes roll them
					// back, so only the data computed in memory remains.
					if (Common.ComandMode == Common.CommandType.Normal || Common.ComandMode == Common.CommandType.LayoutDraw)
					{
						transaction.Commit();
					}
					else
					{
						transaction.RollBack();
					}
					// Resets the shared sheet counters that the layout routines read for this
					// category.
					Common.sheetInd = 0;
					Common.sheetNum = SheetList.Count;
					// Each category uses CreateLayout in Normal mode with LayoutMode 1 and in
					// LayoutDraw mode. Otherwise it calls the category's own ViewLayout_* routine
					// with its Common sheet info and drafting-view list.
					if (category == Texts.Category_CCC)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_CCC, SheetList, set, Common.ViewDraftingList_CCC, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Col(category, SheetList, Common.SheetInfo_CCC, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_CCC);
						}
					}
					else if (category == Texts.Category_GGG)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_GGG, SheetList, set, Common.ViewDraftingList_GGG, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Gir(category, SheetList, Common.SheetInfo_GGG, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_GGG);
						}
					}
					else if (category == Texts.Category_BBB)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_BBB, SheetList, set, Common.ViewDraftingList_BBB, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Gir(category, SheetList, Common.SheetInfo_BBB, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_BBB);
						}
					}
					else if (category == Texts.Category_FGG)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_FGG, SheetList, set, Common.ViewDraftingList_FGG, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Gir(category, SheetList, Common.SheetInfo_FGG, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_FGG);
						}
					}
					else if (category == Texts.Category_FBB)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_FBB, SheetList, set, Common.ViewDraftingList_FBB, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Gir(category, SheetList, Common.SheetInfo_FBB, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_FBB);
						}
					}
					else if (category == Texts.Category_SCC)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_SCC, SheetList, set, Common.ViewDraftingList_SCC, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Col(category, SheetList, Common.SheetInfo_SCC, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_SCC);
						}
					}
					else if (category == Texts.Category_SGG)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_SGG, SheetList, set, Common.ViewDraftingList_SGG, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Gir(category, SheetList, Common.SheetInfo_SGG, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_SGG);
						}
					}
					else if (category == Texts.Category_SBB)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_SBB, SheetList, set, Common.ViewDraftingList_SBB, category, doc);
						}
						else if (SCNPData.OptionFlag3)
						{
							SectionListCommand.CS.Sheet.ViewLayout_SBB(category, SheetList, Common.SheetInfo_SBB, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_SBB);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Gir(category, SheetList, Common.SheetInfo_SBB, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_SBB);
						}
					}
					else if (category == Texts.Category_SLA)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_SLA, SheetList, set, Common.ViewDraftingList_SLA, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Wall_Slab(category, SheetList, Common.SheetInfo_SLA, WidthList1, null, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_SLA, false, true, true);
						}
					}
					else if (category == Texts.Category_WWW)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_WWW, SheetList, set, Common.ViewDraftingList_WWW, category, doc);
						}
						else if (Common.ComandMode == Common.CommandType.Normal && SCNPData.OptionFlag3)
						{
							SectionListCommand.CS.Sheet.ViewLayout_Wall(category, SheetList, Common.SheetInfo_WWW, WidthList1, WidthList2, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_WWW, false, true, true);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Wall_Slab(category, SheetList, Common.SheetInfo_WWW, WidthList1, WidthList2, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_WWW, false, true, true);
						}
					}
					else if (category == Texts.Category_BWW)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_BWW, SheetList, set, Common.ViewDraftingList_BWW, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Wall_Slab(category, SheetList, Common.SheetInfo_BWW, WidthList1, WidthList2, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_BWW, false, true, true);
						}
					}
					else if (category == Texts.Category_SSS)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_SSS, SheetList, set, Common.ViewDraftingList_SSS, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Wall_Slab(category, SheetList, Common.SheetInfo_SSS, WidthList1, WidthList2, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_SSS, false, true, true);
						}
					}
					else if (category == Texts.Category_FF1)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_FF1, SheetList, set, Common.ViewDraftingList_FF1, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Kiso(category, SheetList, Common.SheetInfo_FF1, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_FF1);
						}
					}
					else if (category == Texts.Category_FF2)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_FF2, SheetList, set, Common.ViewDraftingList_FF2, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Kiso(category, SheetList, Common.SheetInfo_FF2, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_FF2);
						}
					}
					else if (category == Texts.Category_RCSS)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_RCSS, SheetList, set, Common.ViewDraftingList_RCSS, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Col(category, SheetList, Common.SheetInfo_RCSS, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_RCSS);
						}
					}
					else if (category == Texts.Category_HECOS)
					{
						if ((Common.ComandMode == Common.CommandType.Normal && set.LayoutMode == 1) || Common.ComandMode == Common.CommandType.LayoutDraw)
						{
							CreateLayout(detailInfo, layoutFugouNames, layoutFloorNames, Info, SheetRowInfo, Common.SheetInfo_HECOS, SheetList, set, Common.ViewDraftingList_HECOS, category, doc);
						}
						else
						{
							SectionListCommand.CS.Sheet.ViewLayout_Gir(category, SheetList, Common.SheetInfo_HECOS, WidthList1, SheetRowInfo, DrawList, DrawList_InfoInd, Info, set, doc, Common.ViewDraftingList_HECOS);
						}
					}
					// Only the drawing modes check the draw ranges after layout.
					if (Common.ComandMode == Common.CommandType.Normal || Common.ComandMode == Common.CommandType.LayoutDraw)
					{
						Common.CheckDrawRangestruct();
					}
				}
			}
		}
		catch (Exception ex)
		{
			// An exception commits whatever is still open and logs the category, the not-drawn
			// warning and the exception message.
			if (transaction.GetStatus() == TransactionStatus.Started)
			{
				transaction.Commit();
			}
			Common.AddError("", string.Format("{0}{1} エラーメッセージ:{2}", category, Texts.WarningMessage_NotDraw_Error, ex.Message), Common.REXErrorLevel.Error);
		}
		return result;
	}

	/// <summary>
	/// Works on each layout sheet paired with the detail setting at the same index. It matches Info
	/// entries to the setting's symbol and floor names to build a private drawList, sizes rows and
	/// columns from Sunpou values, creates the drafting view in its own transaction, and calls the
	/// category's ViewLayout_* routine. _detailInfo needs at least as many entries as SheetInfo. It
	/// changes Common.DrawSetting_Common.Title, Common.H_Item and the LayoutMode flags, and
	/// restores Title at the end.
	/// </summary>
	private void CreateLayout(List<Common.DetailSettingStruct> _detailInfo, List<string> _layoutFugouNames, List<string> _layoutFloorNames, List<Common.Infostruct> Info, Common.SheetRowInfo[] SheetRowInfo, List<Common.SheetInfo> SheetInfo, List<ElementId> SheetList, Common.DrawSettingStruct set, Dictionary<ViewDrafting, string> ViewDraftingList, string category, Document doc)
	{
		// With no detail settings there is nothing to lay out, so the shared flags and title are
		// left untouched.
		if (_detailInfo.Count == 0)
		{
			return;
		}
		List<Common.SheetInfo> layoutSheetInfo = new List<Common.SheetInfo>();
		Common.SheetInfo buff_SheetInfo = default(Common.SheetInfo);
		List<Common.Infostruct> layoutInfo = new List<Common.Infostruct>();
		Common.Infostruct infostruct = new Common.Infostruct();
		List<ElementId> layoutSheetList = new List<ElementId>();
		int infoCount = 0;
		bool drawTitle = Common.DrawSetting_Common.Title;
		Common.LayoutModeF = false;
		Common.LayoutModeMoji1 = false;
		Common.LayoutModeMoji2 = false;
		Common.LayoutModeMoji3 = false;
		Common.LayoutModeMoji4 = false;
		// Saved so that Common.H_Item can be reset for each sheet before the steel and SRC extras
		// are added.
		double h_Item = Common.H_Item;
		// Picks how the detail grid is read. F mode reads a flat cell list row by row (FGG, FBB,
		// BBB, FF1, FF2, and SBB without OptionFlag3). Moji1 covers SLA, BWW and SBB with
		// OptionFlag3. Moji2 covers WWW, plus Moji4 with OptionFlag3. Moji3 covers SSS. All other
		// categories use a floor-by-symbol grid.
		if (category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_BBB || (category == Texts.Category_SBB && !SCNPData.OptionFlag3))
		{
			Common.LayoutModeF = true;
		}
		else if (category == Texts.Category_WWW)
		{
			Common.LayoutModeMoji2 = true;
			Common.LayoutModeMoji4 = SCNPData.OptionFlag3;
		}
		else if (category == Texts.Category_SLA || category == Texts.Category_BWW || (category == Texts.Category_SBB && SCNPData.OptionFlag3))
		{
			Common.LayoutModeMoji1 = true;
		}
		else if (category == Texts.Category_SSS)
		{
			Common.LayoutModeMoji3 = true;
		}
		else if (category == Texts.Category_FF1 || category == Texts.Category_FF2)
		{
			Common.LayoutModeF = true;
		}
		// The Moji modes use a single list of names. A blank is inserted at the front, names
		// without a matching Info are blanked, and the list then serves as the symbol list. These
		// edits change the list object passed in, which is held in Common.
		if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
		{
			_layoutFloorNames.Insert(0, "");
			for (int i = 0; i < _layoutFloorNames.Count; i++)
			{
				bool infoFound = false;
				for (int j = 0; j < Info.Count; j++)
				{
					if (_layoutFloorNames[i] == Info[j].Name)
					{
						infoFound = true;
						break;
					}
				}
				if (!infoFound)
				{
					_layoutFloorNames[i] = "";
				}
			}
			_layoutFugouNames = _layoutFloorNames;
			_layoutFloorNames = new List<string>();
		}
		else
		{
			// Floor names that are not levels in LV_Origin and symbol names with no Info entry are
			// blanked in place. GetKai_FgoName ignores these lists, so they do not change any
			// lookup in this file.
			for (int k = 0; k < _layoutFloorNames.Count; k++)
			{
				bool levelFound = false;
				for (int l = 0; l < Common.LV_Origin.Count; l++)
				{
					if (_layoutFloorNames[k] == Common.LV_Origin[l].Name)
					{
						levelFound = true;
						break;
					}
				}
				if (!levelFound)
				{
					_layoutFloorNames[k] = "";
				}
			}
			for (int m = 0; m < _layoutFugouNames.Count; m++)
			{
				bool fugoFound = false;
				for (int n = 0; n < Info.Count; n++)
				{
					if (_layoutFugouNames[m] == Info[n].Name)
					{
						fugoFound = true;
						break;
					}
				}
				if (!fugoFound)
				{
					_layoutFugouNames[m] = "";
				}
			}
		}
		// Each loop pass builds and draws one sheet. The lists, counters and buffers below are
		// cleared first so nothing carries over between sheets.
		for (int sheetIndex = 0; sheetIndex < SheetInfo.Count; sheetIndex++)
		{
			Common.DrawSetting_Common.Title = _detailInfo[sheetIndex].Title;
			layoutSheetList.Clear();
			layoutSheetInfo.Clear();
			layoutInfo.Clear();
			infoCount = 0;
			// The steel, SRC and reinforcement extras further down add to Common.H_Item. Without
			// this reset they would build up across sheets.
			Common.H_Item = h_Item;
			buff_SheetInfo.eID = SheetInfo[sheetIndex].eID;
			buff_SheetInfo.SheetNo = SheetInfo[sheetIndex].SheetNo;
			buff_SheetInfo.name = SheetInfo[sheetIndex].name;
			int rowCount;
			// For SGG the last detail row holds only the section height, so there is one fewer
			// data row. For SCC the last two rows hold the two section heights, so there are two
			// fewer; for example, 5 detail rows give rowCount 3. Moji4 lays everything out on row
			// 0.
			if (category == Texts.Category_SGG)
			{
				rowCount = _detailInfo[sheetIndex].Row.Count - 1;
				set.H_Danmen = (int)_detailInfo[sheetIndex].Row[_detailInfo[sheetIndex].Row.Count - 1].Sunpou;
			}
			else if (category == Texts.Category_SCC)
			{
				rowCount = _detailInfo[sheetIndex].Row.Count - 2;
				set.H_Danmen = (int)_detailInfo[sheetIndex].Row[_detailInfo[sheetIndex].Row.Count - 2].Sunpou;
				set.H_Danmen2 = (int)_detailInfo[sheetIndex].Row[_detailInfo[sheetIndex].Row.Count - 1].Sunpou;
			}
			else if (Common.LayoutModeMoji4)
			{
				rowCount = 0;
			}
			else
			{
				rowCount = _detailInfo[sheetIndex].Row.Count;
			}
			// The usable height is the frame height minus every header band the settings enable.
			// For example, a frame of 250 with a 20 title and a 15 symbol band leaves 215 for GGG.
			double areaHeight = _detailInfo[sheetIndex].WakuHeight;
			if (Common.DrawSetting_Common.Title)
			{
				areaHeight -= set.H_Title;
			}
			if (category == Texts.Category_CCC || category == Texts.Category_HECOS || category == Texts.Category_GGG || category == Texts.Category_RCSS)
			{
				if (set.FugoWaku)
				{
					areaHeight -= set.H_Fugo;
				}
			}
			else if (category == Texts.Category_SGG)
			{
				if (set.FugoWaku)
				{
					areaHeight -= set.H_Fugo;
				}
				if (set.IchiWaku)
				{
					areaHeight -= set.H_Ichi;
				}
				// With OptionFlag3 the position band is subtracted a second time, on top of the
				// subtraction just above.
				if (SCNPData.OptionFlag3 && set.IchiWaku)
				{
					areaHeight -= set.H_Ichi;
				}
				if (set.DanmenWaku)
				{
					areaHeight -= set.H_Danmen;
				}
				if (set.BikouWaku)
				{
					areaHeight -= set.H_Bikou;
				}
			}
			else if (category == Texts.Category_SCC)
			{
				if (set.FugoWaku)
				{
					areaHeight -= set.H_Fugo;
				}
				if (set.DanmenWaku)
				{
					areaHeight -= set.H_Danmen;
				}
				if (set.Danmen2Waku == 0 || set.Danmen2Waku == 2)
				{
					areaHeight -= set.H_Danmen2;
				}
				if (set.BikouWaku)
				{
					areaHeight -= set.H_Bikou;
				}
				// SCC also subtracts a fixed 8 plus Common.SCC_Btm_Height.
				areaHeight -= 8.0 + Common.SCC_Btm_Height;
			}
			else if (category == Texts.Category_WWW && SCNPData.OptionFlag3)
			{
				if (set.FugoWaku)
				{
					areaHeight -= set.H_Koumoku;
					areaHeight -= set.H_Fugo;
				}
				if (set.RebarWaku)
				{
					areaHeight -= set.H_Rebar * 3.0;
				}
				if (set.BikouWaku)
				{
					areaHeight -= set.H_Bikou;
				}
			}
			// Width starts from the frame width. Common.WakuWidth gets the same frame width
			// converted with mm2ft.
			double areaWidth = _detailInfo[sheetIndex].WakuWidth;
			Common.WakuWidth = Common.mm2ft(_detailInfo[sheetIndex].WakuWidth);
			set.DrawArea = true;
			if (category == Texts.Category_SLA || category == Texts.Category_WWW || category == Texts.Category_BWW)
			{
				if (category == Texts.Category_WWW && SCNPData.OptionFlag3)
				{
					if (set.Koumoku)
					{
						areaWidth -= set.W_Koumoku;
					}
				}
				else
				{
					if (set.FugoWaku)
					{
						areaWidth -= set.W_Fugo;
					}
					if (set.DepthWaku)
					{
						areaWidth -= set.W_Depth;
					}
					if (category == Texts.Category_SLA || category == Texts.Category_BWW)
					{
						if (set.IchiWaku)
						{
							areaWidth -= set.W_Ichi;
						}
					}
					if (set.BikouWaku)
					{
						areaWidth -= set.W_Bikou;
					}
				}
			}
			else if (category == Texts.Category_SBB && SCNPData.OptionFlag3)
			{
				if (set.FugoWaku)
				{
					areaWidth -= set.W_Fugo;
				}
				if (set.BuzaiWaku)
				{
					areaWidth -= set.W_Buzai;
				}
				if (set.BikouWaku)
				{
					areaWidth -= set.W_Bikou;
				}
			}
			else
			{
				if (set.Koumoku)
				{
					areaWidth -= set.W_Koumoku;
				}
				if (category == Texts.Category_SCC && SCNPData.OptionFlag3 && set.SugataSCCWaku)
				{
					areaWidth -= Common.JointSetting.W_JOINT;
				}
			}
			// In F mode ColumnCount is the number of cells per grid row. Moji1 to Moji3 without
			// Moji4 use one column. Moji4 and the floor-grid mode use one column per Column entry.
			int colCount;
			if (Common.LayoutModeF)
			{
				colCount = _detailInfo[sheetIndex].ColumnCount;
			}
			else
			{
				colCount = ((!Common.LayoutModeMoji1 && !Common.LayoutModeMoji2 && !Common.LayoutModeMoji3) ? _detailInfo[sheetIndex].Column.Count : ((!Common.LayoutModeMoji4) ? 1 : _detailInfo[sheetIndex].Column.Count));
			}
			bool hasSRC = false;
			bool hasSteel = false;
			// The row array is rebuilt for each sheet with rowCount + 1 entries. Index 0 is the
			// extra row and indexes 1 to rowCount are data rows, with the top detail row drawn at
			// index rowCount.
			SheetRowInfo = new Common.SheetRowInfo[rowCount + 1];
			for (int initRow = 0; initRow < SheetRowInfo.Count(); initRow++)
			{
				SheetRowInfo[initRow] = default(Common.SheetRowInfo);
				SheetRowInfo[initRow].Init();
			}
			string[] fugoNames = new string[colCount];
			double[] widthList1 = new double[colCount];
			double[] widthList2 = new double[colCount];
			// Rows are drawn from HstartIdx down to HendIdx, so a normal sheet runs from rowCount
			// down to 1 and Moji4 uses only row 0. Columns run from 0 to colCount - 1.
			if (Common.LayoutModeMoji4)
			{
				buff_SheetInfo.HendIdx = 0;
				buff_SheetInfo.HstartIdx = 0;
			}
			else
			{
				buff_SheetInfo.HendIdx = 1;
				buff_SheetInfo.HstartIdx = rowCount;
			}
			buff_SheetInfo.WendIdx = colCount - 1;
			buff_SheetInfo.WstartIdx = 0;
			buff_SheetInfo.Top = SheetInfo[sheetIndex].Top;
			buff_SheetInfo.Left = SheetInfo[sheetIndex].Left;
			buff_SheetInfo.DanSGG = _detailInfo[sheetIndex].DanSGG;
			// A null entry in drawList marks an empty cell. drawList_InfoInd gives an index into
			// layoutInfo, not into Info.
			ElementId[,] drawList = new ElementId[rowCount + 1, colCount];
			int[,] drawList_InfoInd = new int[rowCount + 1, colCount];
			string fugoName = "";
			string kaiName1 = "";
			string kaiName2 = "";
			double sunpoHeight = 0.0;
			// First F-mode pass: it only detects whether any empty cell would take an SRC or steel
			// girder. Cells are counted row by row, wrapping after colCount. For example, with
			// rowCount 2 and 3 per row, cell 4 is detail row 2, column 0, which is grid row 1.
			// Column.Count must not be more than rowCount times colCount, or the row index falls
			// below 1.
			if (Common.LayoutModeF)
			{
				for (int scanInfo = 0; scanInfo < Info.Count; scanInfo++)
				{
					int scanCellCount = _detailInfo[sheetIndex].Column.Count;
					int scanCol = 0;
					int scanRow = 1;
					for (int scanCell = 1; scanCell <= scanCellCount; scanCell++)
					{
						string scanFugo = ((_detailInfo[sheetIndex].Column[scanCell - 1].Name == "") ? "" : GetKai_FgoName(_detailInfo[sheetIndex].Column[scanCell - 1].Name, _layoutFugouNames));
						if (Info[scanInfo].Name == scanFugo)
						{
							int scanDrawRow = rowCount - scanRow + 1;
							int scanDrawCol = scanCol;
							if (drawList[scanDrawRow, scanDrawCol] == null)
							{
								if (Info[scanInfo].IsSRCGirder())
								{
									if (!SheetRowInfo[scanDrawRow].containsSRC)
									{
										hasSRC = true;
										// break ends only the scan for this Info. hasSRC and
										// hasSteel apply to the whole sheet from this point on.
										break;
									}
								}
								else if (Info[scanInfo].IsSteelGirder() && !SheetRowInfo[scanDrawRow].containsSRC)
								{
									hasSteel = true;
									break;
								}
							}
						}
						if (scanCol == colCount - 1)
						{
							scanCol = 0;
							scanRow++;
						}
						else
						{
							scanCol++;
						}
					}
				}
				// Second F-mode pass: places each Info in every empty cell whose symbol matches. A
				// cell keeps the first Info that fills it.
				for (int infoNo = 0; infoNo < Info.Count; infoNo++)
				{
					int cellCount = _detailInfo[sheetIndex].Column.Count;
					int detailCol = 0;
					int detailRow = 1;
					for (int cellNo = 1; cellNo <= cellCount; cellNo++)
					{
						string cellFugo = ((_detailInfo[sheetIndex].Column[cellNo - 1].Name == "") ? "" : GetKai_FgoName(_detailInfo[sheetIndex].Column[cellNo - 1].Name, _layoutFugouNames));
						if (Info[infoNo].Name == cellFugo)
						{
							int drawRow = rowCount - detailRow + 1;
							int drawCol = detailCol;
							if (drawList[drawRow, drawCol] == null)
							{
								bool typeMismatch = false;
								// With OptionFlag3, the explicitly chosen type for the cell must
								// equal the Info's TypeName. The flat cell number maps back to row
								// and column: cell 5 with 3 per row is detail row 1, column 1.
								if (SCNPData.OptionFlag3)
								{
									int typeRow = (cellNo - 1) / _detailInfo[sheetIndex].ColumnCount;
									int typeCol = cellNo - 1 - typeRow * _detailInfo[sheetIndex].ColumnCount;
									typeMismatch = _detailInfo[sheetIndex].Row[typeRow].Type_Instance_Name[typeCol] != "自動" && _detailInfo[sheetIndex].Row[typeRow].Type_Instance_Name[typeCol] != Info[infoNo].TypeName;
								}
								if (!typeMismatch)
								{
									drawList[drawRow, drawCol] = Info[infoNo].eID;
									infostruct = Info[infoNo];
									// Layout cells take placeholder floor labels "1". RowInd
									// records the grid row so later passes can find this entry for
									// the same element in the right row.
									infostruct.Kai1 = "1";
									infostruct.Kai2 = "1";
									infostruct.RowInd = drawRow;
									layoutInfo.Add(infostruct);
									drawList_InfoInd[drawRow, drawCol] = infoCount;
									infoCount++;
								}
							}
						}
						// Once the sheet-wide flags are set, every row visited is marked, whether
						// or not its cell matched.
						if (hasSRC && !SheetRowInfo[rowCount - detailRow + 1].containsSRC)
						{
							SheetRowInfo[rowCount - detailRow + 1].SetContainsSRC(flag: true);
						}
						if (hasSteel && !SheetRowInfo[rowCount - detailRow + 1].containsS)
						{
							SheetRowInfo[rowCount - detailRow + 1].SetContainsS(flag: true);
						}
						if (detailCol == colCount - 1)
						{
							detailCol = 0;
							detailRow++;
						}
						else
						{
							detailCol++;
						}
					}
				}
			}
			else if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
			{
				// Moji modes place one Info per name row, all in column 0. Moji4 instead places
				// one per name column, all in row 0. Name row nameNo goes to grid row nameCount -
				// nameNo + 1, so the first name lands at the top.
				int nameCount = 0;
				string cellName;
				for (int mojiInfo = 0; mojiInfo < Info.Count; mojiInfo++)
				{
					nameCount = ((!Common.LayoutModeMoji4) ? _detailInfo[sheetIndex].Row.Count : _detailInfo[sheetIndex].Column.Count);
					for (int nameNo = 1; nameNo <= nameCount; nameNo++)
					{
						if (Common.LayoutModeMoji4)
						{
							cellName = ((!(_detailInfo[sheetIndex].Column[nameNo - 1].Name == "")) ? GetKai_FgoName(_detailInfo[sheetIndex].Column[nameNo - 1].Name, _layoutFugouNames) : "");
						}
						else
						{
							cellName = ((!(_detailInfo[sheetIndex].Row[nameNo - 1].Name1 == "")) ? (Common.LayoutModeMoji3 ? _detailInfo[sheetIndex].Row[nameNo - 1].Name1 : GetKai_FgoName(_detailInfo[sheetIndex].Row[nameNo - 1].Name1, _layoutFugouNames)) : "");
						}
						if (!(Info[mojiInfo].Name == cellName))
						{
							continue;
						}
						int mojiRow;
						int mojiCol;
						if (Common.LayoutModeMoji4)
						{
							mojiRow = 0;
							mojiCol = nameNo - 1;
						}
						else
						{
							mojiRow = nameCount - nameNo + 1;
							mojiCol = 0;
						}
						if (drawList[mojiRow, mojiCol] == null)
						{
							drawList[mojiRow, mojiCol] = Info[mojiInfo].eID;
							infostruct = Info[mojiInfo];
							infostruct.Kai1 = "1";
							infostruct.Kai2 = "1";
							if (Common.LayoutModeMoji3)
							{
								infostruct.Name_Draw = _detailInfo[sheetIndex].Row[nameNo - 1].Name2;
							}
							infostruct.RowInd = mojiRow;
							layoutInfo.Add(infostruct);
							drawList_InfoInd[mojiRow, mojiCol] = infoCount;
							infoCount++;
							// Adds up the height needed for dimension lines. Types 1 to 100 need
							// one H_Sunpo if Same_TB and two otherwise. For other types, Same_LCR
							// 1 needs one, 31, 32 and 4 need three, and anything else needs two.
							// With H_Sunpo 5, a type-50 entry without Same_TB adds 10.
							if (1 <= infostruct.Type && infostruct.Type <= 100)
							{
								sunpoHeight = ((!infostruct.Same_TB) ? (sunpoHeight + 2.0 * set.H_Sunpo) : (sunpoHeight + set.H_Sunpo));
							}
							else if (infostruct.Same_LCR == 1)
							{
								sunpoHeight += set.H_Sunpo;
							}
							else if (infostruct.Same_LCR == 31 || infostruct.Same_LCR == 32 || infostruct.Same_LCR == 4)
							{
								sunpoHeight += 3.0 * set.H_Sunpo;
							}
							else
							{
								sunpoHeight += 2.0 * set.H_Sunpo;
							}
						}
					}
				}
				// For SSS, every name row left unfilled still reserves one H_Sunpo. For example, 6
				// rows with 4 placed add 2 × H_Sunpo. With no Info at all, nameCount stays 0 and
				// nothing is added.
				if (Common.LayoutModeMoji3)
				{
					sunpoHeight += set.H_Sunpo * (double)(nameCount - infoCount);
				}
				// Stored for all Moji modes, not only SSS, and then reset for the next sheet.
				buff_SheetInfo.SSSSunpoHeight = sunpoHeight;
				sunpoHeight = 0.0;
			}
			else
			{
				// Floor-grid detection pass: a cell matches when its symbol equals the Info name
				// and the row's Name1 equals the Info's Kai1. Columns as well as girders are
				// checked for SRC and steel. break leaves only the column loop.
				for (int kaiScanInfo = 0; kaiScanInfo < Info.Count; kaiScanInfo++)
				{
					for (int kaiScanRow = 0; kaiScanRow < rowCount; kaiScanRow++)
					{
						for (int kaiScanCol = 0; kaiScanCol < colCount; kaiScanCol++)
						{
							kaiName1 = GetKai_FgoName(_detailInfo[sheetIndex].Row[kaiScanRow].Name1, _layoutFloorNames);
							fugoName = GetKai_FgoName(_detailInfo[sheetIndex].Column[kaiScanCol].Name, _layoutFugouNames);
							if (Info[kaiScanInfo].Name == fugoName && Info[kaiScanInfo].Kai1 == kaiName1)
							{
								int kaiScanDrawRow = rowCount - kaiScanRow;
								int kaiScanDrawCol = kaiScanCol;
								if (drawList[kaiScanDrawRow, kaiScanDrawCol] == null)
								{
									if (Info[kaiScanInfo].IsSRCColumn() || Info[kaiScanInfo].IsSRCGirder())
									{
										hasSRC = true;
										break;
									}
									if (Info[kaiScanInfo].IsSteelColumn() || Info[kaiScanInfo].IsSteelGirder())
									{
										hasSteel = true;
										break;
									}
								}
							}
						}
					}
				}
				// Floor-grid placement. Detail row kaiRow goes to grid row rowCount - kaiRow, so
				// detail row 0 becomes the top grid row. Cells with a blank symbol are never
				// filled.
				bool hasDiffSection = false;
				for (int kaiInfo = 0; kaiInfo < Info.Count; kaiInfo++)
				{
					for (int kaiRow = 0; kaiRow < rowCount; kaiRow++)
					{
						hasDiffSection = false;
						for (int kaiCol = 0; kaiCol < colCount; kaiCol++)
						{
							kaiName1 = GetKai_FgoName(_detailInfo[sheetIndex].Row[kaiRow].Name1, _layoutFloorNames);
							kaiName2 = GetKai_FgoName(_detailInfo[sheetIndex].Row[kaiRow].Name2, _layoutFloorNames);
							fugoName = GetKai_FgoName(_detailInfo[sheetIndex].Column[kaiCol].Name, _layoutFugouNames);
							if (!(fugoName == "") && Info[kaiInfo].Name == fugoName && Info[kaiInfo].Kai1 == kaiName1)
							{
								int kaiDrawRow = rowCount - kaiRow;
								int kaiDrawCol = kaiCol;
								if (drawList[kaiDrawRow, kaiDrawCol] == null)
								{
									// This test fails only for GGG or SGG with OptionFlag3 when
									// the cell names a type explicitly and that type differs from
									// the Info's TypeName. Every other cell with an empty slot is
									// filled.
									if ((!(category == Texts.Category_GGG) && !(category == Texts.Category_SGG)) || !SCNPData.OptionFlag3 || !(_detailInfo[sheetIndex].Row[kaiRow].Type_Instance_Name[kaiCol] != "自動") || !(_detailInfo[sheetIndex].Row[kaiRow].Type_Instance_Name[kaiCol] != Info[kaiInfo].TypeName) || !SCNPData.OptionFlag3)
									{
										drawList[kaiDrawRow, kaiDrawCol] = Info[kaiInfo].eID;
										infostruct = Info[kaiInfo];
										infostruct.Kai1 = kaiName1;
										infostruct.Kai2 = kaiName2;
										infostruct.RowInd = kaiDrawRow;
										layoutInfo.Add(infostruct);
										drawList_InfoInd[kaiDrawRow, kaiDrawCol] = infoCount;
										infoCount++;
										// hasDiffSection is reset for each row, so one entry
										// without Same_TB marks only its own row as having a
										// different section.
										if (!infostruct.Same_TB)
										{
											hasDiffSection = true;
										}
									}
								}
							}
						}
						if (hasSRC && !SheetRowInfo[rowCount - kaiRow].containsSRC)
						{
							SheetRowInfo[rowCount - kaiRow].SetContainsSRC(flag: true);
						}
						if (hasSteel && !SheetRowInfo[rowCount - kaiRow].containsS)
						{
							SheetRowInfo[rowCount - kaiRow].SetContainsS(flag: true);
						}
						if (hasDiffSection)
						{
							SheetRowInfo[rowCount - kaiRow].SetHasDifferentSection(flag: true);
						}
					}
				}
			}
			// F mode only labels each grid row with its detail row's first name. The floor-grid
			// mode sets both floor names on each row and records each column's symbol.
			if (Common.LayoutModeF)
			{
				for (int floorRow = 0; floorRow < rowCount; floorRow++)
				{
					kaiName1 = _detailInfo[sheetIndex].Row[floorRow].Name1;
					int floorDrawRow = rowCount - floorRow;
					SheetRowInfo[floorDrawRow].SetFloorName1(kaiName1);
				}
			}
			else
			{
				for (int nameRow = 0; nameRow < rowCount; nameRow++)
				{
					for (int nameCol = 0; nameCol < colCount; nameCol++)
					{
						kaiName1 = GetKai_FgoName(_detailInfo[sheetIndex].Row[nameRow].Name1, _layoutFloorNames);
						kaiName2 = GetKai_FgoName(_detailInfo[sheetIndex].Row[nameRow].Name2, _layoutFloorNames);
						fugoName = GetKai_FgoName(_detailInfo[sheetIndex].Column[nameCol].Name, _layoutFugouNames);
						int nameDrawRow = rowCount - nameRow;
						int nameDrawCol = nameCol;
						SheetRowInfo[nameDrawRow].SetFloorName1(kaiName1);
						SheetRowInfo[nameDrawRow].SetFloorName2(kaiName2);
						fugoNames[nameDrawCol] = fugoName;
					}
				}
				// A column symbol is shown only if at least one drawn cell in that column actually
				// holds an Info with that name. Otherwise it is blanked.
				for (int fugoCol = 0; fugoCol < colCount; fugoCol++)
				{
					bool fugoDrawn = false;
					for (int fugoRow = 1; fugoRow <= rowCount; fugoRow++)
					{
						if (drawList[fugoRow, fugoCol] != null && layoutInfo[drawList_InfoInd[fugoRow, fugoCol]].Name == fugoNames[fugoCol])
						{
							fugoDrawn = true;
							break;
						}
					}
					if (!fugoDrawn)
					{
						fugoNames[fugoCol] = "";
					}
				}
			}
			// SetTwoSectionColumn may change the row array and grids, so rowCount and the start
			// row index are taken again from the new length.
			if (SCNPData.OptionFlag2 && category == Texts.Category_CCC)
			{
				Common.SetTwoSectionColumn(layoutInfo, ref SheetRowInfo, ref drawList, ref drawList_InfoInd);
				rowCount = SheetRowInfo.Count() - 1;
				buff_SheetInfo.HstartIdx = rowCount;
			}
			// SRC takes precedence: a sheet with any SRC adds SRCHeight, and only a steel-only
			// sheet adds SHeight.
			if (hasSteel && !hasSRC)
			{
				Common.H_Item += Common.SHeight;
			}
			else if (hasSRC)
			{
				Common.H_Item += Common.SRCHeight;
			}
			// The extra reinforcement item height applies only to the FGG, FBB, GGG and BBB lists,
			// with OptionFlag2, steel or SRC present, and HojoWaku enabled.
			if (((hasSteel || hasSRC) && SCNPData.OptionFlag2 && (category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_GGG || category == Texts.Category_BBB)) && set.HojoWaku)
			{
				Common.H_Item += set.H_Rebar_Hojo;
			}
			// For CCC with OptionFlag3 or OptionFlag4, every data row takes Common.H_Item from the
			// usable height. A row with a different section also takes the enabled section, rebar
			// and steel band heights, steel counting twice.
			if ((SCNPData.OptionFlag3 || SCNPData.OptionFlag4) && category == Texts.Category_CCC)
			{
				for (int diffRow = 1; diffRow < SheetRowInfo.Length; diffRow++)
				{
					if (SheetRowInfo[diffRow].hasDifferentSection)
					{
						double diffHeight = 0.0;
						if (set.BxDWaku)
						{
							diffHeight += set.H_BxD;
						}
						if (set.MainWaku)
						{
							diffHeight += set.H_Rebar_Main;
						}
						if (set.Hoop_StpWaku)
						{
							diffHeight += set.H_Rebar_Hoop_STP;
						}
						if (set.DanmenWaku)
						{
							diffHeight += SheetRowInfo[diffRow].height;
						}
						if ((SheetRowInfo[diffRow].containsS || SheetRowInfo[diffRow].containsSRC) && set.TekkotsuWaku)
						{
							diffHeight += set.H_Tekkotsu * 2.0;
						}
						areaHeight -= diffHeight;
					}
					areaHeight -= Common.H_Item;
				}
			}
			// mm mode uses Sunpou values as absolute heights. Data rows take values from the last
			// detail row upward, and a row whose floor mode is bottom shares its value with the
			// next row because the index only moves on other rows.
			if (_detailInfo[sheetIndex].SunpouTypeR == Common.SunpouType.mm)
			{
				if (Common.LayoutModeMoji4)
				{
					SheetRowInfo[0].SetHeight(_detailInfo[sheetIndex].Row[0].Sunpou);
				}
				else
				{
					int sunpouRow = _detailInfo[sheetIndex].Row.Count - 1;
					for (int mmRow = 1; mmRow <= rowCount; mmRow++)
					{
						// SGG starts one row earlier because its last detail row is the
						// section-height row. With OptionFlag3 that last row sets row 0's height.
						// Without OptionFlag3 or OptionFlag4, Common.H_Item is subtracted.
						if (category == Texts.Category_SGG)
						{
							if (SCNPData.OptionFlag4)
							{
								SheetRowInfo[mmRow].SetHeight(_detailInfo[sheetIndex].Row[sunpouRow - 1].Sunpou);
							}
							else if (SCNPData.OptionFlag3)
							{
								SheetRowInfo[mmRow].SetHeight(_detailInfo[sheetIndex].Row[sunpouRow - 1].Sunpou);
								if (mmRow == 1)
								{
									SheetRowInfo[0].SetHeight(_detailInfo[sheetIndex].Row[_detailInfo[sheetIndex].Row.Count - 1].Sunpou);
								}
							}
							else
							{
								SheetRowInfo[mmRow].SetHeight(_detailInfo[sheetIndex].Row[sunpouRow - 1].Sunpou - Common.H_Item);
							}
						}
						else if (category == Texts.Category_SBB)
						{
							SheetRowInfo[mmRow].SetHeight(_detailInfo[sheetIndex].Row[sunpouRow].Sunpou);
						}
						else if (Common.LayoutModeS || Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
						{
							SheetRowInfo[mmRow].SetHeight(_detailInfo[sheetIndex].Row[sunpouRow].Sunpou);
						}
						else
						{
							SheetRowInfo[mmRow].SetHeight(_detailInfo[sheetIndex].Row[sunpouRow].Sunpou - Common.H_Item);
						}
						if (SheetRowInfo[mmRow].floorMmode != Common.FLOORMODE.bottom)
						{
							sunpouRow--;
						}
					}
				}
			}
			else if (Common.LayoutModeMoji4)
			{
				// For Moji4 the first detail row's Sunpou is treated as a share of the usable
				// height.
				SheetRowInfo[0].SetHeight(areaHeight * _detailInfo[sheetIndex].Row[0].Sunpou);
			}
			else
			{
				// Ratio mode divides the usable height in proportion to the Sunpou values, falling
				// back to DefaultWakuSizeH when nothing is left. For example, 200 with values 1, 1
				// and 2 gives 50, 50 and 100, minus Common.H_Item except for CCC with OptionFlag3
				// or OptionFlag4.
				double rowSunpouSum = 0.0;
				if (areaHeight <= 0.0)
				{
					areaHeight = Common.DefaultWakuSizeH;
				}
				int sumRowCount;
				if (category == Texts.Category_SGG)
				{
					sumRowCount = rowCount + 1;
				}
				else
				{
					sumRowCount = rowCount;
				}
				int ratioSunpouRow = _detailInfo[sheetIndex].Row.Count - 1;
				for (int sumRow = 1; sumRow <= sumRowCount; sumRow++)
				{
					rowSunpouSum += _detailInfo[sheetIndex].Row[ratioSunpouRow].Sunpou;
					// A CCC row with a different section counts its Sunpou twice in the total,
					// which leaves room for its second section.
					if ((SCNPData.OptionFlag3 || SCNPData.OptionFlag4) && category == Texts.Category_CCC && SheetRowInfo[sumRow].hasDifferentSection)
					{
						rowSunpouSum += _detailInfo[sheetIndex].Row[ratioSunpouRow].Sunpou;
					}
					if (SheetRowInfo[sumRow].floorMmode != Common.FLOORMODE.bottom)
					{
						ratioSunpouRow--;
					}
				}
				// Sunpou values that add up to zero are replaced by a divisor of 1, which avoids
				// dividing by zero.
				if (rowSunpouSum == 0.0)
				{
					rowSunpouSum = 1.0;
				}
				ratioSunpouRow = _detailInfo[sheetIndex].Row.Count - 1;
				for (int ratioRow = 1; ratioRow <= rowCount; ratioRow++)
				{
					if ((SCNPData.OptionFlag3 || SCNPData.OptionFlag4) && category == Texts.Category_CCC)
					{
						SheetRowInfo[ratioRow].SetHeight(areaHeight * _detailInfo[sheetIndex].Row[ratioSunpouRow].Sunpou / rowSunpouSum);
					}
					else
					{
						SheetRowInfo[ratioRow].SetHeight(areaHeight * _detailInfo[sheetIndex].Row[ratioSunpouRow].Sunpou / rowSunpouSum - Common.H_Item);
					}
					if (SheetRowInfo[ratioRow].floorMmode != Common.FLOORMODE.bottom)
					{
						ratioSunpouRow--;
					}
				}
				// The SGG section band height is the last detail row's share of the usable height,
				// truncated to an integer.
				if (category == Texts.Category_SGG)
				{
					set.H_Danmen = (int)(areaHeight * _detailInfo[sheetIndex].Row[_detailInfo[sheetIndex].Row.Count - 1].Sunpou / rowSunpouSum);
				}
			}
			// mm mode uses Sunpou values as absolute widths. A non-Moji4 WWW needs at least two
			// column entries here, since Column[1] is read without a count check.
			if (_detailInfo[sheetIndex].SunpouTypeC == Common.SunpouType.mm)
			{
				if (category == Texts.Category_WWW)
				{
					if (Common.LayoutModeMoji4)
					{
						for (int wallCol = 0; wallCol < colCount; wallCol++)
						{
							widthList1[wallCol] = _detailInfo[sheetIndex].Column[wallCol].Sunpou;
						}
					}
					else
					{
						widthList1[0] = _detailInfo[sheetIndex].Column[0].Sunpou / 2.0;
						widthList2[0] = _detailInfo[sheetIndex].Column[1].Sunpou / 4.0;
					}
				}
				else if (category == Texts.Category_BWW)
				{
					widthList1[0] = _detailInfo[sheetIndex].Column[0].Sunpou / 5.0;
				}
				else if (category == Texts.Category_SLA)
				{
					widthList1[0] = _detailInfo[sheetIndex].Column[0].Sunpou / 6.0;
				}
				else
				{
					for (int mmCol = 0; mmCol < colCount; mmCol++)
					{
						widthList1[mmCol] = _detailInfo[sheetIndex].Column[mmCol].Sunpou;
					}
				}
			}
			else
			{
				// Ratio mode shares the usable width by Sunpou, falling back to DefaultWakuSizeW
				// when nothing is left. F mode sums only the first ColumnCount entries. For
				// example, width 300 with values 1 and 2 gives 100 and 200.
				double colSunpouSum = 0.0;
				if (areaWidth <= 0.0)
				{
					areaWidth = Common.DefaultWakuSizeW;
				}
				if (Common.LayoutModeF)
				{
					for (int sumColF = 0; sumColF < _detailInfo[sheetIndex].ColumnCount; sumColF++)
					{
						colSunpouSum += _detailInfo[sheetIndex].Column[sumColF].Sunpou;
					}
				}
				else
				{
					for (int sumCol = 0; sumCol < _detailInfo[sheetIndex].Column.Count; sumCol++)
					{
						colSunpouSum += _detailInfo[sheetIndex].Column[sumCol].Sunpou;
					}
				}
				if (colSunpouSum == 0.0)
				{
					colSunpouSum = 1.0;
				}
				// Walls and slabs keep a single width entry, scaled down by a fixed divisor: WWW
				// halves the first column and quarters the second, BWW divides by 5, and SLA by 4
				// with OptionFlag3 or by 6 without.
				if (category == Texts.Category_WWW && !Common.LayoutModeMoji4)
				{
					if (_detailInfo[sheetIndex].Column.Count > 1)
					{
						widthList1[0] = areaWidth * _detailInfo[sheetIndex].Column[0].Sunpou / colSunpouSum / 2.0;
						widthList2[0] = areaWidth * _detailInfo[sheetIndex].Column[1].Sunpou / colSunpouSum / 4.0;
					}
				}
				else if (category == Texts.Category_BWW)
				{
					if (_detailInfo[sheetIndex].Column.Count > 0)
					{
						widthList1[0] = areaWidth * _detailInfo[sheetIndex].Column[0].Sunpou / colSunpouSum / 5.0;
					}
				}
				else if (category == Texts.Category_SLA)
				{
					if (_detailInfo[sheetIndex].Column.Count > 0)
					{
						if (SCNPData.OptionFlag3)
						{
							widthList1[0] = areaWidth * _detailInfo[sheetIndex].Column[0].Sunpou / colSunpouSum / 4.0;
						}
						else
						{
							widthList1[0] = areaWidth * _detailInfo[sheetIndex].Column[0].Sunpou / colSunpouSum / 6.0;
						}
					}
				}
				else
				{
					for (int ratioCol = 0; ratioCol < colCount; ratioCol++)
					{
						widthList1[ratioCol] = areaWidth * _detailInfo[sheetIndex].Column[ratioCol].Sunpou / colSunpouSum;
					}
				}
			}
			// Each layout call receives a single-sheet list made from this loop's sheet id and
			// buffer.
			layoutSheetList.Add(SheetList[sheetIndex]);
			layoutSheetInfo.Add(buff_SheetInfo);
			// The column symbols are published to Common only for CCC, GGG, SGG, SCC, RCSS and
			// HECOS.
			if (category == Texts.Category_CCC)
			{
				Common.Fugo_CCC = fugoNames;
			}
			else if (category == Texts.Category_GGG)
			{
				Common.Fugo_GGG = fugoNames;
			}
			else if (category == Texts.Category_SGG)
			{
				Common.Fugo_SGG = fugoNames;
			}
			else if (!(category == Texts.Category_FGG) && !(category == Texts.Category_FBB) && !(category == Texts.Category_BBB) && !(category == Texts.Category_SBB))
			{
				if (category == Texts.Category_SCC)
				{
					Common.Fugo_SCC = fugoNames;
				}
				else if (category == Texts.Category_RCSS)
				{
					Common.Fugo_RCSS = fugoNames;
				}
				else if (category == Texts.Category_HECOS)
				{
					Common.Fugo_HECOS = fugoNames;
				}
			}
			// A separate local transaction is used for creating each sheet's drafting view.
			Autodesk.Revit.DB.Transaction transaction = null;
			transaction = new Autodesk.Revit.DB.Transaction(doc);
			transaction.Start("Create_ViewDrafting");
			// If view creation fails, the error is logged and this sheet gets no layout, but the
			// loop goes on to the next sheet.
			if (!SectionListCommand.CS.Sheet.Create_ViewDrafting(doc, layoutInfo, drawList, SheetRowInfo, category, transaction, set, layoutSheetInfo))
			{
				Common.AddError(Texts.ErrorMessage_Error, category + Texts.ErrorMessage_ViewDelNG, Common.REXErrorLevel.Error);
				if (transaction.GetStatus() == TransactionStatus.Started)
				{
					transaction.Commit();
				}
			}
			else
			{
				// The view is committed before the layout routine runs.
				transaction.Commit();
				if (category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_GGG || category == Texts.Category_HECOS || category == Texts.Category_BBB || category == Texts.Category_SGG || category == Texts.Category_SBB || category == Texts.Category_FF1 || category == Texts.Category_FF2)
				{
					Common.FamilyParamerterStruct_Gir upperParam = new Common.FamilyParamerterStruct_Gir();
					Common.FamilyParamerterStruct_Gir lowerParam = new Common.FamilyParamerterStruct_Gir();
					ElementId lowerId = null;
					ElementId upperId = null;
					Common.Infostruct buff_Info_U = new Common.Infostruct();
					Common.Infostruct buff_Info_D = new Common.Infostruct();
					// These arrays hold one row per grid column and three positions, taken from
					// the L, C and R parameter triples.
					double[,] maxA = new double[drawList.GetUpperBound(1) + 1, 3];
					double[,] minA = new double[drawList.GetUpperBound(1) + 1, 3];
					double[,] maxB = new double[drawList.GetUpperBound(1) + 1, 3];
					double[,] minB = new double[drawList.GetUpperBound(1) + 1, 3];
					double[] rowDmax = new double[drawList.GetUpperBound(0) + 1];
					int[,] cellSameLCR = new int[drawList.GetUpperBound(0) + 1, drawList.GetUpperBound(1) + 1];
					Common.SheetRowInfo SheetRowInfo_FGG_FBB_BBB = default(Common.SheetRowInfo);
					SheetRowInfo_FGG_FBB_BBB.Init();
					// The shared SGG arrays are reallocated for every sheet at the current column
					// count. SetPositionInfo further down writes into them, so this must come
					// first.
					if (category == Texts.Category_SGG)
					{
						Common.Sunpo_SGG_A = new string[drawList.GetUpperBound(1) + 1, 3];
						Common.Sunpo_SGG_B = new string[drawList.GetUpperBound(1) + 1, 3];
						Common.Same_LCR_SGG = new int[drawList.GetUpperBound(1) + 1];
						Common.ParamGir_SGG = new Common.FamilyParamerterStruct_Gir[drawList.GetUpperBound(1) + 1];
						Common.Type_SGG = new int[drawList.GetUpperBound(1) + 1];
						Common.SGG_A = new double[drawList.GetUpperBound(1) + 1, 3];
						Common.SGG_B = new double[drawList.GetUpperBound(1) + 1, 3];
						Common.SGG_t1 = new double[drawList.GetUpperBound(1) + 1, 3];
						Common.SGG_t2 = new double[drawList.GetUpperBound(1) + 1, 3];
						Common.PositionName1_SGG = new string[drawList.GetUpperBound(1) + 1];
						Common.PositionName2_SGG = new string[drawList.GetUpperBound(1) + 1];
						Common.PositionName3_SGG = new string[drawList.GetUpperBound(1) + 1];
						Common.HswList = new double[drawList.GetUpperBound(1) + 1];
						Common.Type_SGG_DanmenKai = new int[drawList.GetUpperBound(1) + 1];
						Common.SGG_HaveSidePL = new bool[drawList.GetUpperBound(1) + 1];
					}
					// Each maximum starts at double.MinValue and each minimum at double.MaxValue,
					// so the first real value replaces both.
					for (int initCol = 0; initCol <= drawList.GetUpperBound(1); initCol++)
					{
						for (int initPos = 0; initPos <= 2; initPos++)
						{
							maxA[initCol, initPos] = double.MinValue;
							minA[initCol, initPos] = double.MaxValue;
							maxB[initCol, initPos] = double.MinValue;
							minB[initCol, initPos] = double.MaxValue;
						}
					}
					// For each grid row, rowDmax keeps the largest of the L, C and R depth and A
					// values over all the row's drawn cells. A cell's entry is the layoutInfo item
					// with the same element and the same RowInd.
					for (int dmaxRow = drawList.GetUpperBound(0); dmaxRow >= 0; dmaxRow--)
					{
						rowDmax[dmaxRow] = 0.0;
						for (int dmaxCol = 0; dmaxCol <= drawList.GetUpperBound(1); dmaxCol++)
						{
							if (drawList[dmaxRow, dmaxCol] == null)
							{
								continue;
							}
							for (int dmaxInfo = 0; dmaxInfo < layoutInfo.Count; dmaxInfo++)
							{
								if (!(layoutInfo[dmaxInfo].eID != drawList[dmaxRow, dmaxCol]) && layoutInfo[dmaxInfo].RowInd == dmaxRow)
								{
									Common.SetPatamUD_Gir(dmaxRow, dmaxCol, category, drawList, drawList_InfoInd, layoutInfo, ref upperParam, ref lowerParam, ref upperId, ref lowerId, ref buff_Info_U, ref buff_Info_D);
									// With OptionFlag3, GGG and HECOS collect concrete strength
									// (only for non-steel girders) and rebar kinds per row. BBB,
									// FGG and FBB pool them across the whole sheet instead.
									if (SCNPData.OptionFlag3)
									{
										if (category == Texts.Category_GGG || category == Texts.Category_HECOS)
										{
											if (!SectionListCommand.CS.JudgeType.IsS_Girder(layoutInfo[dmaxInfo].Type))
											{
												SheetRowInfo[dmaxRow].PushFc(layoutInfo[dmaxInfo].Fc);
											}
											SheetRowInfo[dmaxRow].PushRebarKind_Main(layoutInfo[dmaxInfo].ParamGir.MainRebarKind);
											SheetRowInfo[dmaxRow].PushRebarKind_HoopOrStirrup(layoutInfo[dmaxInfo].ParamGir.STPRebarKind);
											SheetRowInfo[dmaxRow].PushRebarKind_SHokyo(layoutInfo[dmaxInfo].ParamGir.SHokyoKind_S);
											SheetRowInfo[dmaxRow].PushRebarKind_SHokyo(layoutInfo[dmaxInfo].ParamGir.SHokyoKind_E);
										}
										else if (category == Texts.Category_BBB || category == Texts.Category_FGG || category == Texts.Category_FBB)
										{
											if (!SectionListCommand.CS.JudgeType.IsS_Girder(layoutInfo[dmaxInfo].Type))
											{
												SheetRowInfo_FGG_FBB_BBB.PushFc(layoutInfo[dmaxInfo].Fc);
											}
											SheetRowInfo_FGG_FBB_BBB.PushRebarKind_Main(layoutInfo[dmaxInfo].ParamGir.MainRebarKind);
											SheetRowInfo_FGG_FBB_BBB.PushRebarKind_HoopOrStirrup(layoutInfo[dmaxInfo].ParamGir.STPRebarKind);
											SheetRowInfo_FGG_FBB_BBB.PushRebarKind_SHokyo(layoutInfo[dmaxInfo].ParamGir.SHokyoKind_S);
											SheetRowInfo_FGG_FBB_BBB.PushRebarKind_SHokyo(layoutInfo[dmaxInfo].ParamGir.SHokyoKind_E);
										}
									}
									Common.Infostruct infostruct2 = layoutInfo[dmaxInfo];
									rowDmax[dmaxRow] = Math.Max(rowDmax[dmaxRow], Math.Max(infostruct2.ParamGir.LD, Math.Max(infostruct2.ParamGir.CD, infostruct2.ParamGir.RD)));
									rowDmax[dmaxRow] = Math.Max(rowDmax[dmaxRow], Math.Max(infostruct2.ParamGir.LA, Math.Max(infostruct2.ParamGir.CA, infostruct2.ParamGir.RA)));
								}
							}
						}
					}
					// Each row then picks its standard strength and rebar kinds. For the pooled
					// categories every row gets the same pooled values first, so all rows end with
					// the same choice.
					if (SCNPData.OptionFlag3)
					{
						if (category == Texts.Category_GGG || category == Texts.Category_HECOS)
						{
							for (int fcRow = drawList.GetUpperBound(0); fcRow >= 0; fcRow--)
							{
								SheetRowInfo[fcRow].SelectFc();
								SheetRowInfo[fcRow].SetStandardRebarKind_Main();
								SheetRowInfo[fcRow].SetStandardRebarKind_HoopOrStirrup();
								SheetRowInfo[fcRow].SetStandardRebarKind_SHokyo();
							}
						}
						else if (category == Texts.Category_BBB || category == Texts.Category_FGG || category == Texts.Category_FBB)
						{
							for (int pushRow = drawList.GetUpperBound(0); pushRow >= 0; pushRow--)
							{
								for (int fcNo = 0; fcNo < SheetRowInfo_FGG_FBB_BBB.FcList.Count; fcNo++)
								{
									SheetRowInfo[pushRow].PushFc(SheetRowInfo_FGG_FBB_BBB.FcList[fcNo]);
								}
								for (int mainKindNo = 0; mainKindNo < SheetRowInfo_FGG_FBB_BBB.RebarKindList_Main.Count; mainKindNo++)
								{
									SheetRowInfo[pushRow].PushRebarKind_Main(SheetRowInfo_FGG_FBB_BBB.RebarKindList_Main[mainKindNo]);
								}
								for (int hoopKindNo = 0; hoopKindNo < SheetRowInfo_FGG_FBB_BBB.RebarKindList_HoopOrStirrup.Count; hoopKindNo++)
								{
									SheetRowInfo[pushRow].PushRebarKind_HoopOrStirrup(SheetRowInfo_FGG_FBB_BBB.RebarKindList_HoopOrStirrup[hoopKindNo]);
								}
								for (int sHokyoKindNo = 0; sHokyoKindNo < SheetRowInfo_FGG_FBB_BBB.RebarKindList_SHokyo.Count; sHokyoKindNo++)
								{
									SheetRowInfo[pushRow].PushRebarKind_SHokyo(SheetRowInfo_FGG_FBB_BBB.RebarKindList_SHokyo[sHokyoKindNo]);
								}
								for (int sHokyoKindNo2 = 0; sHokyoKindNo2 < SheetRowInfo_FGG_FBB_BBB.RebarKindList_SHokyo.Count; sHokyoKindNo2++)
								{
									SheetRowInfo[pushRow].PushRebarKind_SHokyo(SheetRowInfo_FGG_FBB_BBB.RebarKindList_SHokyo[sHokyoKindNo2]);
								}
								SheetRowInfo[pushRow].SelectFc();
								SheetRowInfo[pushRow].SetStandardRebarKind_Main();
								SheetRowInfo[pushRow].SetStandardRebarKind_HoopOrStirrup();
								SheetRowInfo[pushRow].SetStandardRebarKind_SHokyo();
							}
						}
					}
					// Every drawn cell gets its row's Dmax and flags saying whether its parameters
					// match the girder above and the girder below. cellSameLCR records the cell's
					// Same_LCR for the column pass further down.
					for (int sameRow = drawList.GetUpperBound(0); sameRow >= 0; sameRow--)
					{
						for (int sameCol = 0; sameCol <= drawList.GetUpperBound(1); sameCol++)
						{
							if (drawList[sameRow, sameCol] == null)
							{
								continue;
							}
							for (int sameInfo = 0; sameInfo < layoutInfo.Count; sameInfo++)
							{
								if (layoutInfo[sameInfo].eID != drawList[sameRow, sameCol])
								{
									continue;
								}
								if (layoutInfo[sameInfo].RowInd != sameRow)
								{
									continue;
								}
								buff_Info_U = new Common.Infostruct();
								buff_Info_D = new Common.Infostruct();
								Common.SetPatamUD_Gir(sameRow, sameCol, category, drawList, drawList_InfoInd, layoutInfo, ref upperParam, ref lowerParam, ref upperId, ref lowerId, ref buff_Info_U, ref buff_Info_D);
								Common.Infostruct infostruct2 = layoutInfo[sameInfo];
								infostruct2.Dmax = rowDmax[sameRow];
								infostruct2.Same_U = SectionListCommand.CS.Sheet.Check_Param_GirUD(layoutInfo[sameInfo].eID, upperId, layoutInfo[sameInfo].ParamGir, ref upperParam, 0, doc, 0, 0, category);
								infostruct2.Same_D = SectionListCommand.CS.Sheet.Check_Param_GirUD(layoutInfo[sameInfo].eID, lowerId, layoutInfo[sameInfo].ParamGir, ref lowerParam, 0, doc, 0, 0, category);
								layoutInfo[sameInfo] = infostruct2;
								cellSameLCR[sameRow, sameCol] = layoutInfo[sameInfo].Same_LCR;
								if (category == Texts.Category_SGG)
								{
									Common.Type_SGG[sameCol] = layoutInfo[sameInfo].Type;
								}
								// With OptionFlag3, only cells whose floor matches the column's
								// chosen section floor (or that floor is the auto value) feed the
								// SGG arrays. Other cells leave this iteration early and add
								// nothing to the ranges.
								if (SCNPData.OptionFlag3 && category == Texts.Category_SGG)
								{
									if (_detailInfo[sheetIndex].Column[sameCol].DanmenKaiNeme != Common.AutoSetKaiString && _detailInfo[sheetIndex].Column[sameCol].DanmenKaiNeme != layoutInfo[sameInfo].Kai1 && _detailInfo[sheetIndex].Column[sameCol].DanmenKaiNeme != layoutInfo[sameInfo].Kai2)
									{
										continue;
									}
									Common.SGG_A[sameCol, 0] = layoutInfo[sameInfo].ParamGir.LA;
									Common.SGG_A[sameCol, 1] = layoutInfo[sameInfo].ParamGir.CA;
									Common.SGG_A[sameCol, 2] = layoutInfo[sameInfo].ParamGir.RA;
									Common.Type_SGG_DanmenKai[sameCol] = layoutInfo[sameInfo].Type;
									Common.SGG_HaveSidePL[sameCol] = layoutInfo[sameInfo].HaveSidePL_S || layoutInfo[sameInfo].HaveSidePL_E;
									// Type 313 uses A for the B array, type 316 uses t1, and every
									// other type uses B. The min/max ranges below follow the same
									// rule.
									if (layoutInfo[sameInfo].Type == 313)
									{
										Common.SGG_B[sameCol, 0] = layoutInfo[sameInfo].ParamGir.LA;
										Common.SGG_B[sameCol, 1] = layoutInfo[sameInfo].ParamGir.CA;
										Common.SGG_B[sameCol, 2] = layoutInfo[sameInfo].ParamGir.RA;
									}
									else if (layoutInfo[sameInfo].Type == 316)
									{
										Common.SGG_B[sameCol, 0] = layoutInfo[sameInfo].ParamGir.Lt1;
										Common.SGG_B[sameCol, 1] = layoutInfo[sameInfo].ParamGir.Ct1;
										Common.SGG_B[sameCol, 2] = layoutInfo[sameInfo].ParamGir.Rt1;
									}
									else
									{
										Common.SGG_B[sameCol, 0] = layoutInfo[sameInfo].ParamGir.LB;
										Common.SGG_B[sameCol, 1] = layoutInfo[sameInfo].ParamGir.CB;
										Common.SGG_B[sameCol, 2] = layoutInfo[sameInfo].ParamGir.RB;
									}
									Common.SGG_t1[sameCol, 0] = layoutInfo[sameInfo].ParamGir.Lt1;
									Common.SGG_t1[sameCol, 1] = layoutInfo[sameInfo].ParamGir.Ct1;
									Common.SGG_t1[sameCol, 2] = layoutInfo[sameInfo].ParamGir.Rt1;
									Common.SGG_t2[sameCol, 0] = layoutInfo[sameInfo].ParamGir.Lt2;
									Common.SGG_t2[sameCol, 1] = layoutInfo[sameInfo].ParamGir.Ct2;
									Common.SGG_t2[sameCol, 2] = layoutInfo[sameInfo].ParamGir.Rt2;
									// In a reversed cell with SimOP57, the left (index 0) and
									// right (index 2) values are swapped. The detail row is found
									// by inverting the grid row: with an upper bound of 3, grid
									// row 3 is detail row 0.
									if (Common.SimOP57 && _detailInfo[sheetIndex].Row[drawList.GetUpperBound(0) - sameRow].HantenFlg[sameCol])
									{
										double leftA = Common.SGG_A[sameCol, 0];
										double leftB = Common.SGG_B[sameCol, 0];
										double leftT1 = Common.SGG_t1[sameCol, 0];
										double leftT2 = Common.SGG_t2[sameCol, 0];
										Common.SGG_A[sameCol, 0] = Common.SGG_A[sameCol, 2];
										Common.SGG_B[sameCol, 0] = Common.SGG_B[sameCol, 2];
										Common.SGG_t1[sameCol, 0] = Common.SGG_t1[sameCol, 2];
										Common.SGG_t2[sameCol, 0] = Common.SGG_t2[sameCol, 2];
										Common.SGG_A[sameCol, 2] = leftA;
										Common.SGG_B[sameCol, 2] = leftB;
										Common.SGG_t1[sameCol, 2] = leftT1;
										Common.SGG_t2[sameCol, 2] = leftT2;
									}
								}
								if (layoutInfo[sameInfo].Type == 313)
								{
									maxA[sameCol, 0] = Math.Max(maxA[sameCol, 0], layoutInfo[sameInfo].ParamGir.LA);
									maxA[sameCol, 1] = Math.Max(maxA[sameCol, 1], layoutInfo[sameInfo].ParamGir.CA);
									maxA[sameCol, 2] = Math.Max(maxA[sameCol, 2], layoutInfo[sameInfo].ParamGir.RA);
									minA[sameCol, 0] = Math.Min(minA[sameCol, 0], layoutInfo[sameInfo].ParamGir.LA);
									minA[sameCol, 1] = Math.Min(minA[sameCol, 1], layoutInfo[sameInfo].ParamGir.CA);
									minA[sameCol, 2] = Math.Min(minA[sameCol, 2], layoutInfo[sameInfo].ParamGir.RA);
									maxB[sameCol, 0] = Math.Max(maxB[sameCol, 0], layoutInfo[sameInfo].ParamGir.LA);
									maxB[sameCol, 1] = Math.Max(maxB[sameCol, 1], layoutInfo[sameInfo].ParamGir.CA);
									maxB[sameCol, 2] = Math.Max(maxB[sameCol, 2], layoutInfo[sameInfo].ParamGir.RA);
									minB[sameCol, 0] = Math.Min(minB[sameCol, 0], layoutInfo[sameInfo].ParamGir.LA);
									minB[sameCol, 1] = Math.Min(minB[sameCol, 1], layoutInfo[sameInfo].ParamGir.CA);
									minB[sameCol, 2] = Math.Min(minB[sameCol, 2], layoutInfo[sameInfo].ParamGir.RA);
								}
								else if (layoutInfo[sameInfo].Type == 316)
								{
									maxA[sameCol, 0] = Math.Max(maxA[sameCol, 0], layoutInfo[sameInfo].ParamGir.LA);
									maxA[sameCol, 1] = Math.Max(maxA[sameCol, 1], layoutInfo[sameInfo].ParamGir.CA);
									maxA[sameCol, 2] = Math.Max(maxA[sameCol, 2], layoutInfo[sameInfo].ParamGir.RA);
									minA[sameCol, 0] = Math.Min(minA[sameCol, 0], layoutInfo[sameInfo].ParamGir.LA);
									minA[sameCol, 1] = Math.Min(minA[sameCol, 1], layoutInfo[sameInfo].ParamGir.CA);
									minA[sameCol, 2] = Math.Min(minA[sameCol, 2], layoutInfo[sameInfo].ParamGir.RA);
									maxB[sameCol, 0] = Math.Max(maxB[sameCol, 0], layoutInfo[sameInfo].ParamGir.Lt1);
									maxB[sameCol, 1] = Math.Max(maxB[sameCol, 1], layoutInfo[sameInfo].ParamGir.Ct1);
									maxB[sameCol, 2] = Math.Max(maxB[sameCol, 2], layoutInfo[sameInfo].ParamGir.Rt1);
									minB[sameCol, 0] = Math.Min(minB[sameCol, 0], layoutInfo[sameInfo].ParamGir.Lt1);
									minB[sameCol, 1] = Math.Min(minB[sameCol, 1], layoutInfo[sameInfo].ParamGir.Ct1);
									minB[sameCol, 2] = Math.Min(minB[sameCol, 2], layoutInfo[sameInfo].ParamGir.Rt1);
								}
								else
								{
									maxA[sameCol, 0] = Math.Max(maxA[sameCol, 0], layoutInfo[sameInfo].ParamGir.LA);
									maxA[sameCol, 1] = Math.Max(maxA[sameCol, 1], layoutInfo[sameInfo].ParamGir.CA);
									maxA[sameCol, 2] = Math.Max(maxA[sameCol, 2], layoutInfo[sameInfo].ParamGir.RA);
									minA[sameCol, 0] = Math.Min(minA[sameCol, 0], layoutInfo[sameInfo].ParamGir.LA);
									minA[sameCol, 1] = Math.Min(minA[sameCol, 1], layoutInfo[sameInfo].ParamGir.CA);
									minA[sameCol, 2] = Math.Min(minA[sameCol, 2], layoutInfo[sameInfo].ParamGir.RA);
									maxB[sameCol, 0] = Math.Max(maxB[sameCol, 0], layoutInfo[sameInfo].ParamGir.LB);
									maxB[sameCol, 1] = Math.Max(maxB[sameCol, 1], layoutInfo[sameInfo].ParamGir.CB);
									maxB[sameCol, 2] = Math.Max(maxB[sameCol, 2], layoutInfo[sameInfo].ParamGir.RB);
									minB[sameCol, 0] = Math.Min(minB[sameCol, 0], layoutInfo[sameInfo].ParamGir.LB);
									minB[sameCol, 1] = Math.Min(minB[sameCol, 1], layoutInfo[sameInfo].ParamGir.CB);
									minB[sameCol, 2] = Math.Min(minB[sameCol, 2], layoutInfo[sameInfo].ParamGir.RB);
								}
							}
						}
					}
					// Each column position becomes a range string. For example, a minimum of 300
					// and a maximum of 400 give "300～400", and equal values give one number. Only
					// SGG stores the strings.
					if (category == Texts.Category_SGG || category == Texts.Category_SBB)
					{
						for (int sunpoCol = 0; sunpoCol <= drawList.GetUpperBound(1); sunpoCol++)
						{
							for (int sunpoPos = 0; sunpoPos <= 2; sunpoPos++)
							{
								string sunpoA;
								if (maxA[sunpoCol, sunpoPos] == minA[sunpoCol, sunpoPos])
								{
									sunpoA = maxA[sunpoCol, sunpoPos].ToString();
								}
								else
								{
									sunpoA = minA[sunpoCol, sunpoPos] + "～" + maxA[sunpoCol, sunpoPos];
								}
								string sunpoB;
								if (maxB[sunpoCol, sunpoPos] == minB[sunpoCol, sunpoPos])
								{
									sunpoB = maxB[sunpoCol, sunpoPos].ToString();
								}
								else
								{
									sunpoB = minB[sunpoCol, sunpoPos] + "～" + maxB[sunpoCol, sunpoPos];
								}
								if (category == Texts.Category_SGG)
								{
									Common.Sunpo_SGG_A[sunpoCol, sunpoPos] = sunpoA;
									Common.Sunpo_SGG_B[sunpoCol, sunpoPos] = sunpoB;
								}
							}
						}
						// For SGG, every Same_LCR code found in a column decides a code shared by
						// all its cells. The result is 4 if any cell has 4, if 2 occurs with 31 or
						// 32, or if both 31 and 32 occur; otherwise 21, then 2, then 31, then 32,
						// then 1. For example, 2 and 31 together give 4.
						for (int lcrCol = 0; lcrCol <= drawList.GetUpperBound(1); lcrCol++)
						{
							Common.FamilyParamerterStruct_Gir patamGir = null;
							if (!(category == Texts.Category_SBB))
							{
								bool sameLCR2 = false;
								bool sameLCR21 = false;
								bool sameLCR31 = false;
								bool sameLCR32 = false;
								bool sameLCR4 = false;
								for (int lcrScanRow = drawList.GetUpperBound(0); lcrScanRow >= 0; lcrScanRow--)
								{
									if (cellSameLCR[lcrScanRow, lcrCol] == 2)
									{
										sameLCR2 = true;
									}
									else if (cellSameLCR[lcrScanRow, lcrCol] == 21)
									{
										sameLCR21 = true;
									}
									else if (cellSameLCR[lcrScanRow, lcrCol] == 31)
									{
										sameLCR31 = true;
									}
									else if (cellSameLCR[lcrScanRow, lcrCol] == 32)
									{
										sameLCR32 = true;
									}
									else if (cellSameLCR[lcrScanRow, lcrCol] == 4)
									{
										sameLCR4 = true;
									}
								}
								for (int lcrRow = drawList.GetUpperBound(0); lcrRow >= 0; lcrRow--)
								{
									if (drawList[lcrRow, lcrCol] == null)
									{
										continue;
									}
									for (int lcrInfo = 0; lcrInfo < layoutInfo.Count; lcrInfo++)
									{
										if (layoutInfo[lcrInfo].eID == drawList[lcrRow, lcrCol] && layoutInfo[lcrInfo].RowInd == lcrRow)
										{
											if (patamGir == null)
											{
												patamGir = layoutInfo[lcrInfo].ParamGir;
											}
											// OptionFlag4 keeps each cell's own code, and so does
											// SimOP57 combined with OptionFlag3. Only the column's
											// first parameter set is recorded.
											if (SCNPData.OptionFlag4)
											{
												continue;
											}
											if (!Common.SimOP57 || !SCNPData.OptionFlag3)
											{
												if (sameLCR4 || (sameLCR2 && (sameLCR31 || sameLCR32)) || (sameLCR31 && sameLCR32))
												{
													Common.Infostruct infostruct2 = layoutInfo[lcrInfo];
													infostruct2.Same_LCR = 4;
													layoutInfo[lcrInfo] = infostruct2;
												}
												else if (sameLCR21)
												{
													Common.Infostruct infostruct2 = layoutInfo[lcrInfo];
													infostruct2.Same_LCR = 21;
													layoutInfo[lcrInfo] = infostruct2;
												}
												else if (sameLCR2)
												{
													Common.Infostruct infostruct2 = layoutInfo[lcrInfo];
													infostruct2.Same_LCR = 2;
													layoutInfo[lcrInfo] = infostruct2;
												}
												else if (sameLCR31)
												{
													Common.Infostruct infostruct2 = layoutInfo[lcrInfo];
													infostruct2.Same_LCR = 31;
													layoutInfo[lcrInfo] = infostruct2;
												}
												else if (sameLCR32)
												{
													Common.Infostruct infostruct2 = layoutInfo[lcrInfo];
													infostruct2.Same_LCR = 32;
													layoutInfo[lcrInfo] = infostruct2;
												}
												else
												{
													Common.Infostruct infostruct2 = layoutInfo[lcrInfo];
													infostruct2.Same_LCR = 1;
													layoutInfo[lcrInfo] = infostruct2;
												}
											}
										}
									}
								}
								Common.ParamGir_SGG[lcrCol] = patamGir;
								// The column-level code uses the same order but folds 21 into 2.
								// SetPositionInfo overwrites this value later when it finds the
								// column's section floor.
								if (sameLCR4 || (sameLCR2 && (sameLCR31 || sameLCR32)) || (sameLCR31 && sameLCR32))
								{
									Common.Same_LCR_SGG[lcrCol] = 4;
								}
								else if (sameLCR2 || sameLCR21)
								{
									Common.Same_LCR_SGG[lcrCol] = 2;
								}
								else if (sameLCR31)
								{
									Common.Same_LCR_SGG[lcrCol] = 31;
								}
								else if (sameLCR32)
								{
									Common.Same_LCR_SGG[lcrCol] = 32;
								}
								else
								{
									Common.Same_LCR_SGG[lcrCol] = 1;
								}
							}
						}
						// Runs only when SameFL is 2. Going down from the top, the first cell that
						// matches both neighbours after one that differs above but matches below
						// is marked Same_Top. Going up, Same_Bottom is marked the same way.
						// bottomPending starts true, so the lowest such cell is marked even
						// without a trigger below it.
						for (int flCol = 0; flCol <= drawList.GetUpperBound(1); flCol++)
						{
							if (set.SameFL != 2)
							{
								continue;
							}
							bool topPending = false;
							bool bottomPending = true;
							for (int topDownRow = drawList.GetUpperBound(0); topDownRow >= 0; topDownRow--)
							{
								if (drawList[topDownRow, flCol] == null)
								{
									continue;
								}
								for (int topDownInfo = 0; topDownInfo < layoutInfo.Count; topDownInfo++)
								{
									if (layoutInfo[topDownInfo].eID == drawList[topDownRow, flCol] && layoutInfo[topDownInfo].RowInd == topDownRow)
									{
										if (!layoutInfo[topDownInfo].Same_U && layoutInfo[topDownInfo].Same_D)
										{
											topPending = true;
										}
										if (topPending && layoutInfo[topDownInfo].Same_U && layoutInfo[topDownInfo].Same_D)
										{
											Common.Infostruct infostruct2 = layoutInfo[topDownInfo];
											infostruct2.Same_Top = true;
											layoutInfo[topDownInfo] = infostruct2;
											topPending = false;
										}
										if (layoutInfo[topDownInfo].Same_U && !layoutInfo[topDownInfo].Same_D)
										{
											topPending = false;
										}
									}
								}
							}
							for (int bottomUpRow = 0; bottomUpRow <= drawList.GetUpperBound(0); bottomUpRow++)
							{
								if (drawList[bottomUpRow, flCol] == null)
								{
									continue;
								}
								for (int bottomUpInfo = 0; bottomUpInfo < layoutInfo.Count; bottomUpInfo++)
								{
									if (layoutInfo[bottomUpInfo].eID == drawList[bottomUpRow, flCol] && layoutInfo[bottomUpInfo].RowInd == bottomUpRow)
									{
										if (layoutInfo[bottomUpInfo].Same_U && !layoutInfo[bottomUpInfo].Same_D)
										{
											bottomPending = true;
										}
										if (bottomPending && layoutInfo[bottomUpInfo].Same_U && layoutInfo[bottomUpInfo].Same_D)
										{
											Common.Infostruct infostruct2 = layoutInfo[bottomUpInfo];
											infostruct2.Same_Bottom = true;
											layoutInfo[bottomUpInfo] = infostruct2;
											bottomPending = false;
										}
										if (!layoutInfo[bottomUpInfo].Same_U && layoutInfo[bottomUpInfo].Same_D)
										{
											bottomPending = false;
										}
									}
								}
							}
						}
					}
					// H_Bikou is kept at 1 or more.
					set.H_Bikou = Math.Max(1, set.H_Bikou);
					// Position names and reversal are applied before layout, and SetPositionInfo
					// may swap a cell's left and right parameters. FGG also gets floor names.
					if (SCNPData.OptionFlag3)
					{
						SetPositionInfo(layoutInfo, _detailInfo[sheetIndex]);
						if (category == Texts.Category_FGG)
						{
							SetFloorName(layoutInfo, _detailInfo[sheetIndex]);
						}
					}
					if (category == Texts.Category_FF1 || category == Texts.Category_FF2)
					{
						SectionListCommand.CS.Sheet.ViewLayout_Kiso(category, layoutSheetList, layoutSheetInfo, widthList1, SheetRowInfo, drawList, drawList_InfoInd, layoutInfo, set, doc, ViewDraftingList);
					}
					else if (category == Texts.Category_SBB && SCNPData.OptionFlag3)
					{
						SectionListCommand.CS.Sheet.ViewLayout_SBB(category, layoutSheetList, layoutSheetInfo, widthList1, SheetRowInfo, drawList, drawList_InfoInd, layoutInfo, set, doc, ViewDraftingList);
					}
					else
					{
						SectionListCommand.CS.Sheet.ViewLayout_Gir(category, layoutSheetList, layoutSheetInfo, widthList1, SheetRowInfo, drawList, drawList_InfoInd, layoutInfo, set, doc, ViewDraftingList);
					}
				}
				else if (category == Texts.Category_CCC || category == Texts.Category_SCC || category == Texts.Category_RCSS)
				{
					Common.FamilyParamerterStruct_Col pS_Main_U = new Common.FamilyParamerterStruct_Col();
					Common.FamilyParamerterStruct_Col pS_Main_D = new Common.FamilyParamerterStruct_Col();
					ElementId lowerColId = null;
					ElementId upperColId = null;
					Common.Infostruct upperColInfo = new Common.Infostruct();
					Common.Infostruct lowerColInfo = new Common.Infostruct();
					double[] colMaxA = new double[drawList.GetUpperBound(1) + 1];
					double[] colMinA = new double[drawList.GetUpperBound(1) + 1];
					double[] colMaxB = new double[drawList.GetUpperBound(1) + 1];
					double[] colMinB = new double[drawList.GetUpperBound(1) + 1];
					double[] steelA = new double[drawList.GetUpperBound(1) + 1];
					double[] steelB = new double[drawList.GetUpperBound(1) + 1];
					double[] steelT1 = new double[drawList.GetUpperBound(1) + 1];
					double[] steelT2 = new double[drawList.GetUpperBound(1) + 1];
					if (category == Texts.Category_SCC)
					{
						Common.Sunpo_SCC_A = new string[drawList.GetUpperBound(1) + 1];
						Common.Sunpo_SCC_B = new string[drawList.GetUpperBound(1) + 1];
						Common.Sunpo_SCC = new Common.SteelDimension[drawList.GetUpperBound(1) + 1];
						Common.Type_SCC = new int[drawList.GetUpperBound(1) + 1];
					}
					bool[] cftExists = new bool[drawList.GetUpperBound(1) + 1];
					// Has one more slot than the row array, so it can hold the level name above
					// the top row.
					Common.Level_Names = new string[SheetRowInfo.Length + 1];
					// Default values, all in the same units as Elevation times 1000: a floor
					// elevation of 0 and an upper elevation and story height of 1000.
					double floorElevation = 0.0;
					double upperElevation = 1000.0;
					double storyHeight = 1000.0;
					for (int initColNo = 0; initColNo <= drawList.GetUpperBound(1); initColNo++)
					{
						colMaxA[initColNo] = double.MinValue;
						colMinA[initColNo] = double.MaxValue;
						colMaxB[initColNo] = double.MinValue;
						colMinB[initColNo] = double.MaxValue;
						cftExists[initColNo] = false;
					}
					// Bottom and top levels start at the opposite extremes so the Math.Min and
					// Math.Max calls below take the real values.
					for (int initRowNo = drawList.GetUpperBound(0); initRowNo >= 0; initRowNo--)
					{
						SheetRowInfo[initRowNo].BottomLevel = double.MaxValue;
						SheetRowInfo[initRowNo].TopLevel = double.MinValue;
						SheetRowInfo[initRowNo].Disp_Joint = false;
					}
					// Each drawn column cell is compared with the columns above and below, which
					// SetPatamUD_Col finds. With OptionFlag2 the element id passed in is null.
					// Same_U and Same_Top use identical arguments, so they always end up equal.
					for (int udRow = drawList.GetUpperBound(0); udRow >= 0; udRow--)
					{
						for (int udCol = 0; udCol <= drawList.GetUpperBound(1); udCol++)
						{
							if (drawList[udRow, udCol] == null)
							{
								continue;
							}
							int infoInd = drawList_InfoInd[udRow, udCol];
							upperColInfo = new Common.Infostruct();
							Common.SetPatamUD_Col(udRow, udCol, category, drawList, drawList_InfoInd, layoutInfo, ref pS_Main_U, ref pS_Main_D, ref upperColId, ref lowerColId, ref upperColInfo, ref lowerColInfo);
							Common.Infostruct infostruct2 = layoutInfo[infoInd];
							ElementId elementId = layoutInfo[infoInd].eID;
							if (SCNPData.OptionFlag2)
							{
								elementId = null;
							}
							bool isRCSS = false;
							if (category == Texts.Category_RCSS)
							{
								isRCSS = true;
							}
							infostruct2.Same_U = SectionListCommand.CS.Sheet.Check_Param_ColUD(elementId, upperColId, layoutInfo[infoInd].ParamCol, pS_Main_U, 0, doc, category, 0, 0, isRCSS, false);
							infostruct2.Same_Top = SectionListCommand.CS.Sheet.Check_Param_ColUD(elementId, upperColId, layoutInfo[infoInd].ParamCol, pS_Main_U, 0, doc, category, 0, 0, isRCSS, false);
							infostruct2.Same_Bottom = SectionListCommand.CS.Sheet.Check_Param_ColUD(elementId, lowerColId, layoutInfo[infoInd].ParamCol, pS_Main_D, 0, doc, category, 0, 0, isRCSS, false);
							layoutInfo[infoInd] = infostruct2;
							// With OptionFlag3, each row collects concrete strength for RC columns
							// or joint levels for steel columns, along with rebar kinds and panel
							// state. Disp_Joint is set if any cell needs it. The row's level range
							// spans every cell in it.
							if (SCNPData.OptionFlag3)
							{
								if (!SectionListCommand.CS.JudgeType.IsS_Column(layoutInfo[infoInd].Type))
								{
									SheetRowInfo[udRow].PushFc(layoutInfo[infoInd].Fc);
								}
								else
								{
									foreach (double jointLevel in layoutInfo[infoInd].ParamCol.JointLevelList)
									{
										SheetRowInfo[udRow].PushJointLevel(jointLevel);
									}
								}
								SheetRowInfo[udRow].PushRebarKind_Main(layoutInfo[infoInd].ParamCol.MainRebarKind);
								SheetRowInfo[udRow].PushRebarKind_HoopOrStirrup(layoutInfo[infoInd].ParamCol.HoopRebarKind);
								SheetRowInfo[udRow].JudghHasPanel(layoutInfo[infoInd].ParamCol);
								if (category == Texts.Category_CCC || category == Texts.Category_RCSS)
								{
									infostruct2.IsMoreRebarThanUpperFloor = SectionListCommand.CS.Sheet.IsMoreRebarThanUpperFloor(elementId, upperColId, layoutInfo[infoInd].ParamCol, pS_Main_U);
								}
								else
								{
									infostruct2.IsMoreRebarThanUpperFloor = false;
								}
								if (layoutInfo[infoInd].Disp_Joint)
								{
									SheetRowInfo[udRow].Disp_Joint = true;
								}
								SheetRowInfo[udRow].BottomLevel = Math.Min(SheetRowInfo[udRow].BottomLevel, layoutInfo[infoInd].BottomLevel);
								SheetRowInfo[udRow].TopLevel = Math.Max(SheetRowInfo[udRow].TopLevel, layoutInfo[infoInd].TopLevel);
							}
							if (category == Texts.Category_SCC)
							{
								Common.Type_SCC[udCol] = layoutInfo[infoInd].Type;
							}
							if (layoutInfo[infoInd].ParamCol.ConcKindCFT != "")
							{
								cftExists[udCol] = true;
							}
							// Steel dimensions come from a cell only when OptionFlag3 is off, the
							// column's chosen section floor is the auto value, or it equals one of
							// the cell's floors. Rows run from the top down, so the last
							// qualifying cell processed wins. Type 4 uses the BZ set and type 6
							// uses BY A and t1 for both pairs.
							if (!SCNPData.OptionFlag3 || _detailInfo[sheetIndex].Column[udCol].DanmenKaiNeme == Common.AutoSetKaiString || !(_detailInfo[sheetIndex].Column[udCol].DanmenKaiNeme != infostruct2.Kai1) || !(_detailInfo[sheetIndex].Column[udCol].DanmenKaiNeme != infostruct2.Kai2))
							{
								switch (layoutInfo[infoInd].Type)
								{
								case 4:
									steelA[udCol] = layoutInfo[infoInd].ParamCol.BZA;
									steelB[udCol] = layoutInfo[infoInd].ParamCol.BZB;
									steelT1[udCol] = layoutInfo[infoInd].ParamCol.BZt1;
									steelT2[udCol] = layoutInfo[infoInd].ParamCol.BZt2;
									break;
								case 6:
									steelA[udCol] = layoutInfo[infoInd].ParamCol.BYA;
									steelB[udCol] = layoutInfo[infoInd].ParamCol.BYA;
									steelT1[udCol] = layoutInfo[infoInd].ParamCol.BYt1;
									steelT2[udCol] = layoutInfo[infoInd].ParamCol.BYt1;
									break;
								default:
									steelA[udCol] = layoutInfo[infoInd].ParamCol.BYA;
									steelB[udCol] = layoutInfo[infoInd].ParamCol.BYB;
									steelT1[udCol] = layoutInfo[infoInd].ParamCol.BYt1;
									steelT2[udCol] = layoutInfo[infoInd].ParamCol.BYt2;
									break;
								}
							}
						}
						// Once every cell in the row has been pushed, the row picks its standard
						// strength, rebar kinds and joint level.
						if (SCNPData.OptionFlag3)
						{
							SheetRowInfo[udRow].SelectFc();
							SheetRowInfo[udRow].SetStandardRebarKind_Main();
							SheetRowInfo[udRow].SetStandardRebarKind_HoopOrStirrup();
							SheetRowInfo[udRow].SelectJointLevel();
						}
					}
					// SCC row heights follow the real story heights. Each row's level gives
					// floorElevation and the next row's level gives the upper elevation, both
					// multiplied by 1000 and rounded by ToHalfAdjust to 3. For example, 3.0 and
					// 6.5 give 3500. A result of zero or less becomes 1000.
					if (category == Texts.Category_SCC)
					{
						Common.Height_Level = new double[SheetRowInfo.Length];
						for (int i = 0; i < Common.Height_Level.Length; i++)
						{
							Common.Height_Level[i] = 1000.0;
						}
						for (int heightRow = 1; heightRow < SheetRowInfo.Length; heightRow++)
						{
							for (int levelNo = 0; levelNo < Common.LV_Origin.Count; levelNo++)
							{
								string name = Common.LV_Origin[levelNo].Name;
								if (SheetRowInfo[heightRow].floorName1 == name)
								{
									Common.Level_Names[heightRow] = Common.LV_Origin[levelNo].Name;
									floorElevation = Common.LV_Origin[levelNo].Elevation * 1000.0;
									// For the top row the next level in LV_Origin is the upper
									// one. If no level follows, the story height of the row below
									// is reused and the name above is left blank.
									if (heightRow == SheetRowInfo.Length - 1)
									{
										if (levelNo < Common.LV_Origin.Count - 1)
										{
											upperElevation = Common.LV_Origin[levelNo + 1].Elevation * 1000.0;
											Common.Level_Names[heightRow + 1] = Common.LV_Origin[levelNo + 1].Name;
										}
										else
										{
											upperElevation = floorElevation + storyHeight;
											Common.Level_Names[heightRow + 1] = "";
										}
									}
								}
								if (heightRow < SheetRowInfo.Length - 1 && SheetRowInfo[heightRow + 1].floorName1 == name)
								{
									upperElevation = Common.LV_Origin[levelNo].Elevation * 1000.0;
								}
							}
							if (heightRow < SheetRowInfo.Length)
							{
								storyHeight = Common.ToHalfAdjust(upperElevation - floorElevation, 3);
								if (storyHeight > 0.0)
								{
									Common.Height_Level[heightRow] = storyHeight;
								}
								else
								{
									Common.Height_Level[heightRow] = 1000.0;
								}
							}
						}
						for (int j = 0; j <= drawList.GetUpperBound(1); j++)
						{
							string sunpoA_SCC;
							if (colMaxA[j] == colMinA[j])
							{
								sunpoA_SCC = colMaxA[j].ToString();
							}
							else
							{
								sunpoA_SCC = colMinA[j] + "～" + colMaxA[j];
							}
							string sunpoB_SCC;
							if (colMaxB[j] == colMinB[j])
							{
								sunpoB_SCC = colMaxB[j].ToString();
							}
							else
							{
								sunpoB_SCC = colMinB[j] + "～" + colMaxB[j];
							}
							Common.Sunpo_SCC_A[j] = sunpoA_SCC;
							Common.Sunpo_SCC_B[j] = sunpoB_SCC;
							Common.SteelDimension steelDimension = default(Common.SteelDimension);
							steelDimension.A = steelA[j];
							steelDimension.B = steelB[j];
							steelDimension.t1 = steelT1[j];
							steelDimension.t2 = steelT2[j];
							Common.Sunpo_SCC[j] = steelDimension;
						}
						if (areaHeight < 0.0)
						{
							areaHeight = Common.DefaultWakuSizeH;
						}
						// The drawn height is the story height divided by the floor scale. For
						// example, 3500 at Scale_Kai 50 gives 70.
						for (int k = 1; k < SheetRowInfo.Length; k++)
						{
							SheetRowInfo[k].SetHeight(Common.Height_Level[k] / set.Scale_Kai);
						}
						Common.CFT_Exist_SCC = cftExists;
						// A column counts as RCST when any Info named like it has StructKind RCST,
						// and every Info with that name is flagged. LastInfoIndex_RCST then keeps,
						// for each column, the index from the last drawn cell processed, or 0 when
						// that cell is not RCST.
						if (SCNPData.OptionFlag3)
						{
							for (int l = 0; l < colCount; l++)
							{
								bool existRCST = false;
								if (!(_detailInfo[sheetIndex].Column[l].Name == ""))
								{
									for (int m = 0; m < layoutInfo.Count; m++)
									{
										if (layoutInfo[m].Name == _detailInfo[sheetIndex].Column[l].Name && layoutInfo[m].StructKind == "RCST")
										{
											existRCST = true;
											break;
										}
									}
									for (int n = 0; n < layoutInfo.Count; n++)
									{
										if (layoutInfo[n].Name == _detailInfo[sheetIndex].Column[l].Name)
										{
											layoutInfo[n].ExistRCST = existRCST;
										}
									}
								}
							}
							Common.LastInfoIndex_RCST = new int[drawList.GetUpperBound(1) + 1];
							for (int rcstRow = drawList.GetUpperBound(0); rcstRow >= 0; rcstRow--)
							{
								for (int rcstCol = 0; rcstCol <= drawList.GetUpperBound(1); rcstCol++)
								{
									if (drawList[rcstRow, rcstCol] == null)
									{
										continue;
									}
									for (int rcstInfo = 0; rcstInfo < layoutInfo.Count; rcstInfo++)
									{
										if (!(layoutInfo[rcstInfo].eID != drawList[rcstRow, rcstCol]) && layoutInfo[rcstInfo].RowInd == rcstRow)
										{
											if (layoutInfo[rcstInfo].ParamCol.StructKind == "RCST")
											{
												Common.LastInfoIndex_RCST[rcstCol] = rcstInfo;
											}
											else
											{
												Common.LastInfoIndex_RCST[rcstCol] = 0;
											}
										}
									}
								}
							}
						}
					}
					else if (SCNPData.OptionFlag3 && SheetRowInfo.Count() > 1 && SheetRowInfo[1].hasPanelBottom)
					{
						for (int panelRow = drawList.GetUpperBound(0); panelRow > 0; panelRow--)
						{
							SheetRowInfo[panelRow].SetHeight(SheetRowInfo[panelRow].height - (double)set.H_Panel / (double)(SheetRowInfo.Count() - 1));
						}
					}
					// The per-sheet SCC elevation and base-plate options are copied into set
					// before layout.
					set.SunpoWaku = _detailInfo[sheetIndex].SugataSCC;
					set.Bottom = _detailInfo[sheetIndex].BottomSCC;
					set.BPL_T = _detailInfo[sheetIndex].BPLTopSCC;
					set.BPL_B = _detailInfo[sheetIndex].BPLBottomSCC;
					set.H_Bottom = _detailInfo[sheetIndex].H_Bottom;
					set.H_BPL_T = _detailInfo[sheetIndex].H_BPL_T;
					set.H_BPL_B = _detailInfo[sheetIndex].H_BPL_B;
					SectionListCommand.CS.Sheet.ViewLayout_Col(category, layoutSheetList, layoutSheetInfo, widthList1, SheetRowInfo, drawList, drawList_InfoInd, layoutInfo, set, doc, ViewDraftingList);
				}
				else if (SCNPData.OptionFlag3 && category == Texts.Category_WWW)
				{
					// For WWW with OptionFlag3, widthList2 becomes two counts: entries whose names
					// start with "EW" and all the others. For example, 3 of 5 gives [3, 2].
					int ewCount = 0;
					for (int ewInfo = 0; ewInfo < layoutInfo.Count; ewInfo++)
					{
						if (layoutInfo[ewInfo].Name.StartsWith("EW"))
						{
							ewCount++;
						}
					}
					widthList2 = new double[2];
					widthList2[0] = ewCount;
					widthList2[1] = layoutInfo.Count - ewCount;
					SectionListCommand.CS.Sheet.ViewLayout_Wall(category, layoutSheetList, layoutSheetInfo, widthList1, widthList2, SheetRowInfo, drawList, drawList_InfoInd, layoutInfo, set, doc, ViewDraftingList, IsLayout: true, _detailInfo[sheetIndex].Option1 == 0, _detailInfo[sheetIndex].Option2 == 0);
				}
				else
				{
					// Walls, slabs and braces use the shared wall/slab layout. Option1 and Option2
					// are passed as flags that are true when the value is zero.
					SectionListCommand.CS.Sheet.ViewLayout_Wall_Slab(category, layoutSheetList, layoutSheetInfo, widthList1, widthList2, SheetRowInfo, drawList, drawList_InfoInd, layoutInfo, set, doc, ViewDraftingList, IsLayout: true, _detailInfo[sheetIndex].Option1 == 0, _detailInfo[sheetIndex].Option2 == 0);
				}
			}
		}
		// Put back because every sheet overwrote the shared title flag with its own. An exception
		// before this point skips the restore.
		Common.DrawSetting_Common.Title = drawTitle;
	}

	/// <summary>
	/// Walks the cells row by row with one running index into the flat Column list, so Column needs
	/// at least Row.Count × ColumnCount entries. Each Info found for a cell's symbol and floor gets
	/// that row's first name as its floor name.
	/// </summary>
	private void SetFloorName(List<Common.Infostruct> buff_Info, Common.DetailSettingStruct _detailInfo)
	{
		int cellNo = -1;
		for (int i = 0; i < _detailInfo.Row.Count; i++)
		{
			for (int j = 0; j < _detailInfo.ColumnCount; j++)
			{
				cellNo++;
				Common.Infostruct infoFromName_Kai = Common.GetInfoFromName_Kai1(buff_Info, false, _detailInfo.Column[cellNo].Name, _detailInfo.Row[i].Name1, "自動");
				if (infoFromName_Kai != null)
				{
					infoFromName_Kai.FloorName = _detailInfo.Row[i].Name1;
				}
			}
		}
	}

	/// <summary>
	/// Mirrors a girder end to end: the start/left parameters are copied to a temporary object, the
	/// end/right values are written over them, and the saved values then go to the end/right
	/// fields. Centre values stay as they are. A new paired field needs an edit in all three
	/// blocks.
	/// </summary>
	private void SwapParameterLR(Common.Infostruct info)
	{
		Common.FamilyParamerterStruct_Gir familyParamerterStruct_Gir = new Common.FamilyParamerterStruct_Gir();
		int edgeTypes_Inatance = info.EdgeTypes_Inatance;
		info.EdgeTypes_Inatance = info.EdgeTypee_Inatance;
		info.EdgeTypee_Inatance = edgeTypes_Inatance;
		info.GridName.SwapGrid();
		familyParamerterStruct_Gir.ABoltKei_S = info.ParamGir.ABoltKei_S;
		familyParamerterStruct_Gir.ABoltMKind_S = info.ParamGir.ABoltMKind_S;
		familyParamerterStruct_Gir.ABoltNum_S = info.ParamGir.ABoltNum_S;
		familyParamerterStruct_Gir.Bssw = info.ParamGir.Bssw;
		familyParamerterStruct_Gir.BuzaiKind_S = info.ParamGir.BuzaiKind_S;
		familyParamerterStruct_Gir.CutOffLength_Start_Bottom = info.ParamGir.CutOffLength_Start_Bottom;
		familyParamerterStruct_Gir.CutOffLength_Start_Top = info.ParamGir.CutOffLength_Start_Top;
		familyParamerterStruct_Gir.EdgeTypes = info.ParamGir.EdgeTypes;
		familyParamerterStruct_Gir.Hssw = info.ParamGir.Hssw;
		familyParamerterStruct_Gir.JointFugos = info.ParamGir.JointFugos;
		familyParamerterStruct_Gir.LA = info.ParamGir.LA;
		familyParamerterStruct_Gir.Lb = info.ParamGir.Lb;
		familyParamerterStruct_Gir.LB = info.ParamGir.LB;
		familyParamerterStruct_Gir.LBMain1Num_F = info.ParamGir.LBMain1Num_F;
		familyParamerterStruct_Gir.LBMain1Num_H = info.ParamGir.LBMain1Num_H;
		familyParamerterStruct_Gir.LBMain2Num_F = info.ParamGir.LBMain2Num_F;
		familyParamerterStruct_Gir.LBMain2Num_H = info.ParamGir.LBMain2Num_H;
		familyParamerterStruct_Gir.LBMain3Num_F = info.ParamGir.LBMain3Num_F;
		familyParamerterStruct_Gir.LBMain3Num_H = info.ParamGir.LBMain3Num_H;
		familyParamerterStruct_Gir.LBMainKei_F = info.ParamGir.LBMainKei_F;
		familyParamerterStruct_Gir.LBMainKei_H = info.ParamGir.LBMainKei_H;
		familyParamerterStruct_Gir.LBMainNum_F = info.ParamGir.LBMainNum_F;
		familyParamerterStruct_Gir.LBMainNum_H = info.ParamGir.LBMainNum_H;
		familyParamerterStruct_Gir.LBMainStr = info.ParamGir.LBMainStr;
		familyParamerterStruct_Gir.LD = info.ParamGir.LD;
		familyParamerterStruct_Gir.LHaraKei = info.ParamGir.LHaraKei;
		familyParamerterStruct_Gir.LHaraNum = info.ParamGir.LHaraNum;
		familyParamerterStruct_Gir.Ljs = info.ParamGir.Ljs;
		familyParamerterStruct_Gir.LR = info.ParamGir.LR;
		familyParamerterStruct_Gir.LShape = info.ParamGir.LShape;
		familyParamerterStruct_Gir.LSKind = info.ParamGir.LSKind;
		familyParamerterStruct_Gir.LSteelShape = info.ParamGir.LSteelShape;
		familyParamerterStruct_Gir.LStirrupType1 = info.ParamGir.LStirrupType1;
		familyParamerterStruct_Gir.LStirrupType2 = info.ParamGir.LStirrupType2;
		familyParamerterStruct_Gir.LSTPKei = info.ParamGir.LSTPKei;
		familyParamerterStruct_Gir.LSTPKIGO = info.ParamGir.LSTPKIGO;
		familyParamerterStruct_Gir.LSTPNum = info.ParamGir.LSTPNum;
		familyParamerterStruct_Gir.LSTPPich = info.ParamGir.LSTPPich;
		familyParamerterStruct_Gir.LSTPStr = info.ParamGir.LSTPStr;
		familyParamerterStruct_Gir.Lt1 = info.ParamGir.Lt1;
		familyParamerterStruct_Gir.Lt2 = info.ParamGir.Lt2;
		familyParamerterStruct_Gir.LTMain1Num_F = info.ParamGir.LTMain1Num_F;
		familyParamerterStruct_Gir.LTMain1Num_H = info.ParamGir.LTMain1Num_H;
		familyParamerterStruct_Gir.LTMain2Num_F = info.ParamGir.LTMain2Num_F;
		familyParamerterStruct_Gir.LTMain2Num_H = info.ParamGir.LTMain2Num_H;
		familyParamerterStruct_Gir.LTMain3Num_F = info.ParamGir.LTMain3Num_F;
		familyParamerterStruct_Gir.LTMain3Num_H = info.ParamGir.LTMain3Num_H;
		familyParamerterStruct_Gir.LTMainKei_F = info.ParamGir.LTMainKei_F;
		familyParamerterStruct_Gir.LTMainKei_H = info.ParamGir.LTMainKei_H;
		familyParamerterStruct_Gir.LTMainNum_F = info.ParamGir.LTMainNum_F;
		familyParamerterStruct_Gir.LTMainNum_H = info.ParamGir.LTMainNum_H;
		familyParamerterStruct_Gir.LTMainStr = info.ParamGir.LTMainStr;
		familyParamerterStruct_Gir.MatKind_Flange_S = info.ParamGir.MatKind_Flange_S;
		familyParamerterStruct_Gir.MatKind_Web_S = info.ParamGir.MatKind_Web_S;
		familyParamerterStruct_Gir.RCDeLen_S = info.ParamGir.RCDeLen_S;
		familyParamerterStruct_Gir.RibAtu_S = info.ParamGir.RibAtu_S;
		familyParamerterStruct_Gir.RibMKind_S = info.ParamGir.RibMKind_S;
		familyParamerterStruct_Gir.rssw = info.ParamGir.rssw;
		familyParamerterStruct_Gir.ShigFugos = info.ParamGir.ShigFugos;
		familyParamerterStruct_Gir.SHokyoGNum_S = info.ParamGir.SHokyoGNum_S;
		familyParamerterStruct_Gir.SHokyoKei_S = info.ParamGir.SHokyoKei_S;
		familyParamerterStruct_Gir.SHokyoKind_S = info.ParamGir.SHokyoKind_S;
		familyParamerterStruct_Gir.SHokyoNum_S = info.ParamGir.SHokyoNum_S;
		familyParamerterStruct_Gir.SJointMemo_S = info.ParamGir.SJointMemo_S;
		familyParamerterStruct_Gir.SJointType_S = info.ParamGir.SJointType_S;
		familyParamerterStruct_Gir.StiffenerFugos = info.ParamGir.StiffenerFugos;
		familyParamerterStruct_Gir.StiffenerLsts = info.ParamGir.StiffenerLsts;
		familyParamerterStruct_Gir.TeityakuNumD_S = info.ParamGir.TeityakuNumD_S;
		familyParamerterStruct_Gir.TeityakuNumU_S = info.ParamGir.TeityakuNumU_S;
		familyParamerterStruct_Gir.tfssw = info.ParamGir.tfssw;
		familyParamerterStruct_Gir.twssw = info.ParamGir.twssw;
		info.ParamGir.ABoltKei_S = info.ParamGir.ABoltKei_E;
		info.ParamGir.ABoltMKind_S = info.ParamGir.ABoltMKind_E;
		info.ParamGir.ABoltNum_S = info.ParamGir.ABoltNum_E;
		info.ParamGir.Bssw = info.ParamGir.Besw;
		info.ParamGir.BuzaiKind_S = info.ParamGir.BuzaiKind_E;
		info.ParamGir.CutOffLength_Start_Bottom = info.ParamGir.CutOffLength_End_Bottom;
		info.ParamGir.CutOffLength_Start_Top = info.ParamGir.CutOffLength_End_Top;
		info.ParamGir.EdgeTypes = info.ParamGir.EdgeTypee;
		info.ParamGir.Hssw = info.ParamGir.Hesw;
		info.ParamGir.JointFugos = info.ParamGir.JointFugoe;
		info.ParamGir.LA = info.ParamGir.RA;
		info.ParamGir.Lb = info.ParamGir.Rb;
		info.ParamGir.LB = info.ParamGir.RB;
		info.ParamGir.LBMain1Num_F = info.ParamGir.RBMain1Num_F;
		info.ParamGir.LBMain1Num_H = info.ParamGir.RBMain1Num_H;
		info.ParamGir.LBMain2Num_F = info.ParamGir.RBMain2Num_F;
		info.ParamGir.LBMain2Num_H = info.ParamGir.RBMain2Num_H;
		info.ParamGir.LBMain3Num_F = info.ParamGir.RBMain3Num_F;
		info.ParamGir.LBMain3Num_H = info.ParamGir.RBMain3Num_H;
		info.ParamGir.LBMainKei_F = info.ParamGir.RBMainKei_F;
		info.ParamGir.LBMainKei_H = info.ParamGir.RBMainKei_H;
		info.ParamGir.LBMainNum_F = info.ParamGir.RBMainNum_F;
		info.ParamGir.LBMainNum_H = info.ParamGir.RBMainNum_H;
		info.ParamGir.LBMainStr = info.ParamGir.RBMainStr;
		info.ParamGir.LD = info.ParamGir.RD;
		info.ParamGir.LHaraKei = info.ParamGir.RHaraKei;
		info.ParamGir.LHaraNum = info.ParamGir.RHaraNum;
		info.ParamGir.Ljs = info.ParamGir.Lje;
		info.ParamGir.LR = info.ParamGir.RR;
		info.ParamGir.LShape = info.ParamGir.RShape;
		info.ParamGir.LSKind = info.ParamGir.RSKind;
		info.ParamGir.LSteelShape = info.ParamGir.RSteelShape;
		info.ParamGir.LStirrupType1 = info.ParamGir.RStirrupType1;
		info.ParamGir.LStirrupType2 = info.ParamGir.RStirrupType2;
		info.ParamGir.LSTPKei = info.ParamGir.RSTPKei;
		info.ParamGir.LSTPKIGO = info.ParamGir.RSTPKIGO;
		info.ParamGir.LSTPNum = info.ParamGir.RSTPNum;
		info.ParamGir.LSTPPich = info.ParamGir.RSTPPich;
		info.ParamGir.LSTPStr = info.ParamGir.RSTPStr;
		info.ParamGir.Lt1 = info.ParamGir.Rt1;
		info.ParamGir.Lt2 = info.ParamGir.Rt2;
		info.ParamGir.LTMain1Num_F = info.ParamGir.RTMain1Num_F;
		info.ParamGir.LTMain1Num_H = info.ParamGir.RTMain1Num_H;
		info.ParamGir.LTMain2Num_F = info.ParamGir.RTMain2Num_F;
		info.ParamGir.LTMain2Num_H = info.ParamGir.RTMain2Num_H;
		info.ParamGir.LTMain3Num_F = info.ParamGir.RTMain3Num_F;
		info.ParamGir.LTMain3Num_H = info.ParamGir.RTMain3Num_H;
		info.ParamGir.LTMainKei_F = info.ParamGir.RTMainKei_F;
		info.ParamGir.LTMainKei_H = info.ParamGir.RTMainKei_H;
		info.ParamGir.LTMainNum_F = info.ParamGir.RTMainNum_F;
		info.ParamGir.LTMainNum_H = info.ParamGir.RTMainNum_H;
		info.ParamGir.LTMainStr = info.ParamGir.RTMainStr;
		info.ParamGir.MatKind_Flange_S = info.ParamGir.MatKind_Flange_E;
		info.ParamGir.MatKind_Web_S = info.ParamGir.MatKind_Web_E;
		info.ParamGir.RCDeLen_S = info.ParamGir.RCDeLen_E;
		info.ParamGir.RibAtu_S = info.ParamGir.RibAtu_E;
		info.ParamGir.RibMKind_S = info.ParamGir.RibMKind_E;
		info.ParamGir.rssw = info.ParamGir.resw;
		info.ParamGir.ShigFugos = info.ParamGir.ShigFugoe;
		info.ParamGir.SHokyoGNum_S = info.ParamGir.SHokyoGNum_E;
		info.ParamGir.SHokyoKei_S = info.ParamGir.SHokyoKei_E;
		info.ParamGir.SHokyoKind_S = info.ParamGir.SHokyoKind_E;
		info.ParamGir.SHokyoNum_S = info.ParamGir.SHokyoNum_E;
		info.ParamGir.SJointMemo_S = info.ParamGir.SJointMemo_E;
		info.ParamGir.SJointType_S = info.ParamGir.SJointType_E;
		info.ParamGir.StiffenerFugos = info.ParamGir.StiffenerFugoe;
		info.ParamGir.StiffenerLsts = info.ParamGir.StiffenerLste;
		info.ParamGir.TeityakuNumD_S = info.ParamGir.TeityakuNumD_E;
		info.ParamGir.TeityakuNumU_S = info.ParamGir.TeityakuNumU_E;
		info.ParamGir.tfssw = info.ParamGir.tfesw;
		info.ParamGir.twssw = info.ParamGir.twesw;
		info.ParamGir.ABoltKei_E = familyParamerterStruct_Gir.ABoltKei_S;
		info.ParamGir.ABoltMKind_E = familyParamerterStruct_Gir.ABoltMKind_S;
		info.ParamGir.ABoltNum_E = familyParamerterStruct_Gir.ABoltNum_S;
		info.ParamGir.Besw = familyParamerterStruct_Gir.Bssw;
		info.ParamGir.BuzaiKind_E = familyParamerterStruct_Gir.BuzaiKind_S;
		info.ParamGir.CutOffLength_End_Bottom = familyParamerterStruct_Gir.CutOffLength_Start_Bottom;
		info.ParamGir.CutOffLength_End_Top = familyParamerterStruct_Gir.CutOffLength_Start_Top;
		info.ParamGir.EdgeTypee = familyParamerterStruct_Gir.EdgeTypes;
		info.ParamGir.Hesw = familyParamerterStruct_Gir.Hssw;
		info.ParamGir.JointFugoe = familyParamerterStruct_Gir.JointFugos;
		info.ParamGir.RA = familyParamerterStruct_Gir.LA;
		info.ParamGir.Rb = familyParamerterStruct_Gir.Lb;
		info.ParamGir.RB = familyParamerterStruct_Gir.LB;
		info.ParamGir.RBMain1Num_F = familyParamerterStruct_Gir.LBMain1Num_F;
		info.ParamGir.RBMain1Num_H = familyParamerterStruct_Gir.LBMain1Num_H;
		info.ParamGir.RBMain2Num_F = familyParamerterStruct_Gir.LBMain2Num_F;
		info.ParamGir.RBMain2Num_H = familyParamerterStruct_Gir.LBMain2Num_H;
		info.ParamGir.RBMain3Num_F = familyParamerterStruct_Gir.LBMain3Num_F;
		info.ParamGir.RBMain3Num_H = familyParamerterStruct_Gir.LBMain3Num_H;
		info.ParamGir.RBMainKei_F = familyParamerterStruct_Gir.LBMainKei_F;
		info.ParamGir.RBMainKei_H = familyParamerterStruct_Gir.LBMainKei_H;
		info.ParamGir.RBMainNum_F = familyParamerterStruct_Gir.LBMainNum_F;
		info.ParamGir.RBMainNum_H = familyParamerterStruct_Gir.LBMainNum_H;
		info.ParamGir.RBMainStr = familyParamerterStruct_Gir.LBMainStr;
		info.ParamGir.RD = familyParamerterStruct_Gir.LD;
		info.ParamGir.RHaraKei = familyParamerterStruct_Gir.LHaraKei;
		info.ParamGir.RHaraNum = familyParamerterStruct_Gir.LHaraNum;
		info.ParamGir.Lje = familyParamerterStruct_Gir.Ljs;
		info.ParamGir.RR = familyParamerterStruct_Gir.LR;
		info.ParamGir.RShape = familyParamerterStruct_Gir.LShape;
		info.ParamGir.RSKind = familyParamerterStruct_Gir.LSKind;
		info.ParamGir.RSteelShape = familyParamerterStruct_Gir.LSteelShape;
		info.ParamGir.RStirrupType1 = familyParamerterStruct_Gir.LStirrupType1;
		info.ParamGir.RStirrupType2 = familyParamerterStruct_Gir.LStirrupType2;
		info.ParamGir.RSTPKei = familyParamerterStruct_Gir.LSTPKei;
		info.ParamGir.RSTPKIGO = familyParamerterStruct_Gir.LSTPKIGO;
		info.ParamGir.RSTPNum = familyParamerterStruct_Gir.LSTPNum;
		info.ParamGir.RSTPPich = familyParamerterStruct_Gir.LSTPPich;
		info.ParamGir.RSTPStr = familyParamerterStruct_Gir.LSTPStr;
		info.ParamGir.Rt1 = familyParamerterStruct_Gir.Lt1;
		info.ParamGir.Rt2 = familyParamerterStruct_Gir.Lt2;
		info.ParamGir.RTMain1Num_F = familyParamerterStruct_Gir.LTMain1Num_F;
		info.ParamGir.RTMain1Num_H = familyParamerterStruct_Gir.LTMain1Num_H;
		info.ParamGir.RTMain2Num_F = familyParamerterStruct_Gir.LTMain2Num_F;
		info.ParamGir.RTMain2Num_H = familyParamerterStruct_Gir.LTMain2Num_H;
		info.ParamGir.RTMain3Num_F = familyParamerterStruct_Gir.LTMain3Num_F;
		info.ParamGir.RTMain3Num_H = familyParamerterStruct_Gir.LTMain3Num_H;
		info.ParamGir.RTMainKei_F = familyParamerterStruct_Gir.LTMainKei_F;
		info.ParamGir.RTMainKei_H = familyParamerterStruct_Gir.LTMainKei_H;
		info.ParamGir.RTMainNum_F = familyParamerterStruct_Gir.LTMainNum_F;
		info.ParamGir.RTMainNum_H = familyParamerterStruct_Gir.LTMainNum_H;
		info.ParamGir.RTMainStr = familyParamerterStruct_Gir.LTMainStr;
		info.ParamGir.MatKind_Flange_E = familyParamerterStruct_Gir.MatKind_Flange_S;
		info.ParamGir.MatKind_Web_E = familyParamerterStruct_Gir.MatKind_Web_S;
		info.ParamGir.RCDeLen_E = familyParamerterStruct_Gir.RCDeLen_S;
		info.ParamGir.RibAtu_E = familyParamerterStruct_Gir.RibAtu_S;
		info.ParamGir.RibMKind_E = familyParamerterStruct_Gir.RibMKind_S;
		info.ParamGir.resw = familyParamerterStruct_Gir.rssw;
		info.ParamGir.ShigFugoe = familyParamerterStruct_Gir.ShigFugos;
		info.ParamGir.SHokyoGNum_E = familyParamerterStruct_Gir.SHokyoGNum_S;
		info.ParamGir.SHokyoKei_E = familyParamerterStruct_Gir.SHokyoKei_S;
		info.ParamGir.SHokyoKind_E = familyParamerterStruct_Gir.SHokyoKind_S;
		info.ParamGir.SHokyoNum_E = familyParamerterStruct_Gir.SHokyoNum_S;
		info.ParamGir.SJointMemo_E = familyParamerterStruct_Gir.SJointMemo_S;
		info.ParamGir.SJointType_E = familyParamerterStruct_Gir.SJointType_S;
		info.ParamGir.StiffenerFugoe = familyParamerterStruct_Gir.StiffenerFugos;
		info.ParamGir.StiffenerLste = familyParamerterStruct_Gir.StiffenerLsts;
		info.ParamGir.TeityakuNumD_E = familyParamerterStruct_Gir.TeityakuNumD_S;
		info.ParamGir.TeityakuNumU_E = familyParamerterStruct_Gir.TeityakuNumU_S;
		info.ParamGir.tfesw = familyParamerterStruct_Gir.tfssw;
		info.ParamGir.twesw = familyParamerterStruct_Gir.twssw;
		// Mirroring swaps the two one-sided codes, 31 and 32. Every other code is symmetric and
		// stays.
		if (info.Same_LCR == 31)
		{
			info.Same_LCR = 32;
		}
		else if (info.Same_LCR == 32)
		{
			info.Same_LCR = 31;
		}
	}

	/// <summary>
	/// Applies each detail row's position names, reversal flag and section count to the matching
	/// Info entries. For SGG it also publishes the section-floor values per column. kai_Only is
	/// true for GGG, HECOS and SGG. FGG, FBB, BBB and SBB step through the flat Column list, and
	/// the others reuse one Column entry per column.
	/// </summary>
	private void SetPositionInfo(List<Common.Infostruct> buff_Info, Common.DetailSettingStruct _detailInfo)
	{
		bool kai_Only;
		int colCount;
		if (_detailInfo.Category == Texts.Category_GGG || _detailInfo.Category == Texts.Category_HECOS || _detailInfo.Category == Texts.Category_SGG)
		{
			kai_Only = true;
		}
		else
		{
			kai_Only = false;
		}
		if (_detailInfo.Category == Texts.Category_FGG || _detailInfo.Category == Texts.Category_FBB || _detailInfo.Category == Texts.Category_BBB || _detailInfo.Category == Texts.Category_SBB)
		{
			colCount = _detailInfo.ColumnCount;
		}
		else
		{
			colCount = _detailInfo.Column.Count;
		}
		int cellCol = -1;
		int[] lastSameLCR = new int[colCount];
		int[] lastDanNum = new int[colCount];
		// The SGG position names and the Hsw values start blank so that columns with no
		// section-floor match stay empty.
		if (_detailInfo.Category == Texts.Category_SGG)
		{
			for (int i = 0; i < colCount; i++)
			{
				Common.PositionName1_SGG[i] = "";
				Common.PositionName2_SGG[i] = "";
				Common.PositionName3_SGG[i] = "";
				Common.HswList[i] = 0.0;
			}
		}
		for (int j = 0; j < _detailInfo.Row.Count; j++)
		{
			for (int k = 0; k < colCount; k++)
			{
				if (_detailInfo.Category == Texts.Category_FGG || _detailInfo.Category == Texts.Category_FBB || _detailInfo.Category == Texts.Category_BBB || _detailInfo.Category == Texts.Category_SBB)
				{
					cellCol++;
				}
				else
				{
					cellCol = k;
				}
				Common.Infostruct infoFromName_Kai = Common.GetInfoFromName_Kai1(buff_Info, kai_Only, _detailInfo.Column[cellCol].Name, _detailInfo.Row[j].Name1, "自動");
				if (infoFromName_Kai != null)
				{
					infoFromName_Kai.PositionName1 = _detailInfo.Row[j].PositionName1[k];
					infoFromName_Kai.PositionName2 = _detailInfo.Row[j].PositionName2[k];
					infoFromName_Kai.PositionName3 = _detailInfo.Row[j].PositionName3[k];
					infoFromName_Kai.HantenFlg = _detailInfo.Row[j].HantenFlg[k];
					// Reversed cells have their left and right parameters swapped before the
					// section codes are worked out.
					if (infoFromName_Kai.HantenFlg)
					{
						SwapParameterLR(infoFromName_Kai);
					}
					infoFromName_Kai.Same_U = false;
					// Section count 1 gives code 1. Count 2 keeps an existing two-section code, or
					// else gives 31 when the first position name contains "中央" and 2 otherwise.
					// Counts 3 and 4 give 4, or for HECOS a code chosen by the start and end
					// member kinds.
					if (_detailInfo.Row[j].DanmenCount[k] == 1)
					{
						infoFromName_Kai.Same_LCR = 1;
					}
					else if (_detailInfo.Row[j].DanmenCount[k] == 2)
					{
						if (infoFromName_Kai.Same_LCR != 2 && infoFromName_Kai.Same_LCR != 4020 && infoFromName_Kai.Same_LCR != 31 && infoFromName_Kai.Same_LCR != 32)
						{
							if (infoFromName_Kai.PositionName1.Contains("中央"))
							{
								infoFromName_Kai.Same_LCR = 31;
							}
							else
							{
								infoFromName_Kai.Same_LCR = 2;
							}
						}
					}
					else if (_detailInfo.Row[j].DanmenCount[k] == 3 || _detailInfo.Row[j].DanmenCount[k] == 4)
					{
						if (_detailInfo.Category == Texts.Category_HECOS)
						{
							if (infoFromName_Kai.ParamGir.BuzaiKind_S == "RC" && infoFromName_Kai.ParamGir.BuzaiKind_E == "RC")
							{
								infoFromName_Kai.Same_LCR = 4121;
							}
							else if (infoFromName_Kai.ParamGir.BuzaiKind_S == "RC" && infoFromName_Kai.ParamGir.BuzaiKind_E == "S")
							{
								infoFromName_Kai.Same_LCR = 4122;
							}
							else if (infoFromName_Kai.ParamGir.BuzaiKind_S == "S" && infoFromName_Kai.ParamGir.BuzaiKind_E == "RC")
							{
								infoFromName_Kai.Same_LCR = 4221;
							}
						}
						else
						{
							infoFromName_Kai.Same_LCR = 4;
						}
					}
					else if (_detailInfo.Row[j].DanmenCount[k] == 99)
					{
						infoFromName_Kai.Same_U = true;
					}
					infoFromName_Kai.DanNum = _detailInfo.Row[j].DanmenCount[k];
					if (!infoFromName_Kai.Same_U)
					{
						lastSameLCR[k] = infoFromName_Kai.Same_LCR;
						lastDanNum[k] = infoFromName_Kai.DanNum;
					}
					else
					{
						infoFromName_Kai.Same_LCR = lastSameLCR[k];
						infoFromName_Kai.DanNum = lastDanNum[k];
					}
					// The row that matches the column's section floor sets the shared SGG values,
					// overwriting what CreateLayout wrote from the column scan.
					if (_detailInfo.Category == Texts.Category_SGG && _detailInfo.Column[cellCol].DanmenKaiNeme == _detailInfo.Row[j].Name1)
					{
						Common.Same_LCR_SGG[k] = infoFromName_Kai.Same_LCR;
						Common.ParamGir_SGG[k] = infoFromName_Kai.ParamGir;
						Common.PositionName1_SGG[k] = _detailInfo.Row[j].PositionName1[k];
						Common.PositionName2_SGG[k] = _detailInfo.Row[j].PositionName2[k];
						Common.PositionName3_SGG[k] = _detailInfo.Row[j].PositionName3[k];
						Common.HswList[k] = infoFromName_Kai.ParamGir.Hssw;
					}
				}
			}
		}
	}

	/// <summary>
	/// Returns str unchanged and ignores names, so every lookup that goes through it compares the
	/// raw detail names.
	/// </summary>
	private string GetKai_FgoName(string str, List<string> names)
	{
		return str;
	}

	/// <summary>
	/// Used only in LayoutDraw, inside Do_Command's first transaction. For each layout sheet with
	/// DrawFlag set, one sheet is created per detail setting, using that setting's category and the
	/// layout sheet's family.
	/// </summary>
	private void CreateSheet(Document doc)
	{
		for (int layoutNo = 0; layoutNo < Common.LayoutSheets.Count; layoutNo++)
		{
			if (!Common.LayoutSheets[layoutNo].DrawFlag)
			{
				continue;
			}
			for (int i = 0; i < Common.LayoutSheets[layoutNo].DetailSettingList.Count; i++)
			{
				SectionListCommand.CS.Sheet.Create_Sheet(Common.LayoutSheets[layoutNo].SheetFamilyName, 0, Common.LayoutSheets[layoutNo].DetailSettingList[i].Category, doc, 1, Common.LayoutSheets[layoutNo]);
			}
		}
	}

	/// <summary>
	/// components is never assigned, so only the base form is disposed. The base call sits in
	/// finally so it still runs if the first block throws.
	/// </summary>
	[DebuggerNonUserCode]
	protected override void Dispose(bool disposing)
	{
		try
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
		}
		finally
		{
			base.Dispose(disposing);
		}
	}

	/// <summary>
	/// Designer layout for the window. It also wires the Load, Activated and FormClosing handlers
	/// that drive the run. Init later changes the control positions and TopMost.
	/// </summary>
	[System.Diagnostics.DebuggerStepThrough]
	private void InitializeComponent()
	{
		System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SectionListCommand.ProgressForm));
		this.GuageLbl2 = new System.Windows.Forms.Label();
		this.Guage = new System.Windows.Forms.ProgressBar();
		this.SuspendLayout();
		this.GuageLbl2.AutoSize = true;
		this.GuageLbl2.Location = new System.Drawing.Point(12, 42);
		this.GuageLbl2.Name = "GuageLbl2";
		this.GuageLbl2.Size = new System.Drawing.Size(45, 12);
		this.GuageLbl2.TabIndex = 5;
		this.GuageLbl2.Text = "***中 ...";
		this.Guage.Location = new System.Drawing.Point(7, 8);
		this.Guage.Name = "Guage";
		this.Guage.Size = new System.Drawing.Size(355, 22);
		this.Guage.TabIndex = 4;
		this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 12f);
		this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		this.ClientSize = new System.Drawing.Size(382, 70);
		this.ControlBox = false;
		this.Controls.Add(this.GuageLbl2);
		this.Controls.Add(this.Guage);
		this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
		this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
		this.MaximizeBox = false;
		this.MaximumSize = new System.Drawing.Size(800, 800);
		this.MinimizeBox = false;
		this.MinimumSize = new System.Drawing.Size(384, 86);
		this.Name = "ProgressForm";
		this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
		this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
		this.Text = "断面表作成";
		this.TopMost = true;
		this.Activated += new System.EventHandler(Form_Activated);
		this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(Form_FormClosing);
		this.Load += new System.EventHandler(ProgressForm_Load);
		this.ResumeLayout(false);
		this.PerformLayout();
	}
}
