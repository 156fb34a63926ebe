/*
 * Shows a fixed-size form with three tabs, each holding five shaped controls of one kind (push
 * buttons, check boxes, radio buttons) at matching positions over a background image. The
 * constructor runs InitializeComponent, which builds every control and loads its images from the
 * form's resources.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Dalvafen;
using Dalvafen.FreeShapeButton;

namespace Sample5
{
	public class TWinForm1 : System.Windows.Forms.Form
	{
		private System.ComponentModel.Container Components;
		private System.Windows.Forms.TabControl TabControl1;
		private System.Windows.Forms.TabPage TabPage1;
		private System.Windows.Forms.TabPage TabPage2;
		private System.Windows.Forms.TabPage TabPage3;
		private Dalvafen.FreeShapeButton.FreeShapeButton FreeShapeButtonYamanashi;
		private Dalvafen.FreeShapeButton.FreeShapeButton FreeShapeButtonSaitama;
		private Dalvafen.FreeShapeButton.FreeShapeButton FreeShapeButtonTokyo;
		private Dalvafen.FreeShapeButton.FreeShapeButton FreeShapeButtonKanagawa;
		private Dalvafen.FreeShapeButton.FreeShapeButton FreeShapeButtonChiba;
		private Dalvafen.FreeShapeButton.FreeShapeCheckBox FreeShapeCheckBoxYamanashi;
		private Dalvafen.FreeShapeButton.FreeShapeCheckBox FreeShapeCheckBoxSaitama;
		private Dalvafen.FreeShapeButton.FreeShapeCheckBox FreeShapeCheckBoxTokyo;
		private Dalvafen.FreeShapeButton.FreeShapeCheckBox FreeShapeCheckBoxKanagawa;
		private Dalvafen.FreeShapeButton.FreeShapeCheckBox FreeShapeCheckBoxChiba;
		private Dalvafen.FreeShapeButton.FreeShapeRadioButton FreeShapeRadioButtonYamanashi;
		private Dalvafen.FreeShapeButton.FreeShapeRadioButton FreeShapeRadioButtonKanagawa;
		private Dalvafen.FreeShapeButton.FreeShapeRadioButton FreeShapeRadioButtonTokyo;
		private Dalvafen.FreeShapeButton.FreeShapeRadioButton FreeShapeRadioButtonChiba;
		private Dalvafen.FreeShapeButton.FreeShapeRadioButton FreeShapeRadioButtonSaitama;
		#region Windows Form Designer generated code
		/// <summary>
		/// Layout is suspended on the tab control, each page and the form before any property is
		/// set, then resumed at the end, so child positions are applied in one pass.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(TWinForm1));
			this.TabControl1 = new System.Windows.Forms.TabControl();
			this.TabPage1 = new System.Windows.Forms.TabPage();
			this.FreeShapeButtonChiba = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.FreeShapeButtonKanagawa = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.FreeShapeButtonTokyo = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.FreeShapeButtonSaitama = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.FreeShapeButtonYamanashi = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.TabPage2 = new System.Windows.Forms.TabPage();
			this.FreeShapeCheckBoxChiba = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
			this.FreeShapeCheckBoxKanagawa = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
			this.FreeShapeCheckBoxTokyo = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
			this.FreeShapeCheckBoxSaitama = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
			this.FreeShapeCheckBoxYamanashi = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
			this.TabPage3 = new System.Windows.Forms.TabPage();
			this.FreeShapeRadioButtonSaitama = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
			this.FreeShapeRadioButtonChiba = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
			this.FreeShapeRadioButtonTokyo = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
			this.FreeShapeRadioButtonKanagawa = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
			this.FreeShapeRadioButtonYamanashi = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
			this.TabControl1.SuspendLayout();
			this.TabPage1.SuspendLayout();
			this.TabPage2.SuspendLayout();
			this.TabPage3.SuspendLayout();
			this.SuspendLayout();
			// 
			// TabControl1
			// 
			this.TabControl1.Controls.Add(this.TabPage1);
			this.TabControl1.Controls.Add(this.TabPage2);
			this.TabControl1.Controls.Add(this.TabPage3);
			this.TabControl1.Font = new System.Drawing.Font("MS UI Gothic", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
			this.TabControl1.Location = new System.Drawing.Point(8, 7);
			this.TabControl1.Name = "TabControl1";
			this.TabControl1.SelectedIndex = 0;
			this.TabControl1.Size = new System.Drawing.Size(504, 345);
			this.TabControl1.TabIndex = 0;
			// 
			// TabPage1
			// 
			this.TabPage1.BackgroundImage = resources.GetObject("TabPage1.BackgroundImage") as System.Drawing.Image;
			this.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.TabPage1.Controls.Add(this.FreeShapeButtonChiba);
			this.TabPage1.Controls.Add(this.FreeShapeButtonKanagawa);
			this.TabPage1.Controls.Add(this.FreeShapeButtonTokyo);
			this.TabPage1.Controls.Add(this.FreeShapeButtonSaitama);
			this.TabPage1.Controls.Add(this.FreeShapeButtonYamanashi);
			this.TabPage1.Location = new System.Drawing.Point(4, 24);
			this.TabPage1.Name = "TabPage1";
			this.TabPage1.Size = new System.Drawing.Size(496, 317);
			this.TabPage1.TabIndex = 0;
			this.TabPage1.Text = "FreeShapeButton";
			// 
			// FreeShapeButtonChiba
			// 
			this.FreeShapeButtonChiba.ActiveImage = resources.GetObject("FreeShapeButtonChiba.ActiveImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonChiba.FitRegionToStateImage = true;
			this.FreeShapeButtonChiba.HoverImage = resources.GetObject("FreeShapeButtonChiba.HoverImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonChiba.Location = new System.Drawing.Point(288, 48);
			this.FreeShapeButtonChiba.Name = "FreeShapeButtonChiba";
			this.FreeShapeButtonChiba.NormalImage = resources.GetObject("FreeShapeButtonChiba.NormalImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonChiba.Size = new System.Drawing.Size(195, 255);
			this.FreeShapeButtonChiba.TabIndex = 4;
			this.FreeShapeButtonChiba.ZyxCode = 518249470;
			this.FreeShapeButtonChiba.ZyxData = 632452820900312500;
			// 
			// FreeShapeButtonKanagawa
			// 
			this.FreeShapeButtonKanagawa.ActiveImage = resources.GetObject("FreeShapeButtonKanagawa.ActiveImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonKanagawa.FitRegionToStateImage = true;
			this.FreeShapeButtonKanagawa.HoverImage = resources.GetObject("FreeShapeButtonKanagawa.HoverImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonKanagawa.Location = new System.Drawing.Point(128, 152);
			this.FreeShapeButtonKanagawa.Name = "FreeShapeButtonKanagawa";
			this.FreeShapeButtonKanagawa.NormalImage = resources.GetObject("FreeShapeButtonKanagawa.NormalImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonKanagawa.Size = new System.Drawing.Size(164, 96);
			this.FreeShapeButtonKanagawa.TabIndex = 3;
			this.FreeShapeButtonKanagawa.ZyxCode = 360151468;
			this.FreeShapeButtonKanagawa.ZyxData = 632452820905937500;
			// 
			// FreeShapeButtonTokyo
			// 
			this.FreeShapeButtonTokyo.ActiveImage = resources.GetObject("FreeShapeButtonTokyo.ActiveImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonTokyo.FitRegionToStateImage = true;
			this.FreeShapeButtonTokyo.HoverImage = resources.GetObject("FreeShapeButtonTokyo.HoverImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonTokyo.Location = new System.Drawing.Point(136, 96);
			this.FreeShapeButtonTokyo.Name = "FreeShapeButtonTokyo";
			this.FreeShapeButtonTokyo.NormalImage = resources.GetObject("FreeShapeButtonTokyo.NormalImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonTokyo.Size = new System.Drawing.Size(178, 83);
			this.FreeShapeButtonTokyo.TabIndex = 2;
			this.FreeShapeButtonTokyo.ZyxCode = 1909612440;
			this.FreeShapeButtonTokyo.ZyxData = 632452820907656250;
			// 
			// FreeShapeButtonSaitama
			// 
			this.FreeShapeButtonSaitama.ActiveImage = resources.GetObject("FreeShapeButtonSaitama.ActiveImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonSaitama.FitRegionToStateImage = true;
			this.FreeShapeButtonSaitama.HoverImage = resources.GetObject("FreeShapeButtonSaitama.HoverImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonSaitama.Location = new System.Drawing.Point(104, 8);
			this.FreeShapeButtonSaitama.Name = "FreeShapeButtonSaitama";
			this.FreeShapeButtonSaitama.NormalImage = resources.GetObject("FreeShapeButtonSaitama.NormalImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonSaitama.Size = new System.Drawing.Size(207, 105);
			this.FreeShapeButtonSaitama.TabIndex = 1;
			this.FreeShapeButtonSaitama.ZyxCode = 290643745;
			this.FreeShapeButtonSaitama.ZyxData = 632452820909218750;
			// 
			// FreeShapeButtonYamanashi
			// 
			this.FreeShapeButtonYamanashi.ActiveImage = resources.GetObject("FreeShapeButtonYamanashi.ActiveImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonYamanashi.FitRegionToStateImage = true;
			this.FreeShapeButtonYamanashi.HoverImage = resources.GetObject("FreeShapeButtonYamanashi.HoverImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonYamanashi.Location = new System.Drawing.Point(8, 64);
			this.FreeShapeButtonYamanashi.Name = "FreeShapeButtonYamanashi";
			this.FreeShapeButtonYamanashi.NormalImage = resources.GetObject("FreeShapeButtonYamanashi.NormalImage") as System.Drawing.Bitmap;
			this.FreeShapeButtonYamanashi.Size = new System.Drawing.Size(174, 183);
			this.FreeShapeButtonYamanashi.TabIndex = 0;
			this.FreeShapeButtonYamanashi.ZyxCode = 795160364;
			this.FreeShapeButtonYamanashi.ZyxData = 632452820911718750;
			// 
			// TabPage2
			// 
			this.TabPage2.BackgroundImage = resources.GetObject("TabPage2.BackgroundImage") as System.Drawing.Image;
			this.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.TabPage2.Controls.Add(this.FreeShapeCheckBoxChiba);
			this.TabPage2.Controls.Add(this.FreeShapeCheckBoxKanagawa);
			this.TabPage2.Controls.Add(this.FreeShapeCheckBoxTokyo);
			this.TabPage2.Controls.Add(this.FreeShapeCheckBoxSaitama);
			this.TabPage2.Controls.Add(this.FreeShapeCheckBoxYamanashi);
			this.TabPage2.Location = new System.Drawing.Point(4, 24);
			this.TabPage2.Name = "TabPage2";
			this.TabPage2.Size = new System.Drawing.Size(496, 317);
			this.TabPage2.TabIndex = 1;
			this.TabPage2.Text = "FreeShapeCheckBox";
			// 
			// FreeShapeCheckBoxChiba
			// 
			this.FreeShapeCheckBoxChiba.ActiveUncheckedImage = resources.GetObject("FreeShapeCheckBoxChiba.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxChiba.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeCheckBoxChiba.FitRegionToStateImage = true;
			this.FreeShapeCheckBoxChiba.HoverUncheckedImage = resources.GetObject("FreeShapeCheckBoxChiba.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxChiba.Location = new System.Drawing.Point(288, 48);
			this.FreeShapeCheckBoxChiba.Name = "FreeShapeCheckBoxChiba";
			this.FreeShapeCheckBoxChiba.NormalCheckedImage = resources.GetObject("FreeShapeCheckBoxChiba.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxChiba.NormalUncheckedImage = resources.GetObject("FreeShapeCheckBoxChiba.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxChiba.Size = new System.Drawing.Size(195, 255);
			this.FreeShapeCheckBoxChiba.TabIndex = 5;
			this.FreeShapeCheckBoxChiba.ZyxCode = 573561970;
			this.FreeShapeCheckBoxChiba.ZyxData = 632452820955625000;
			// 
			// FreeShapeCheckBoxKanagawa
			// 
			this.FreeShapeCheckBoxKanagawa.ActiveUncheckedImage = resources.GetObject("FreeShapeCheckBoxKanagawa.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxKanagawa.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeCheckBoxKanagawa.FitRegionToStateImage = true;
			this.FreeShapeCheckBoxKanagawa.HoverUncheckedImage = resources.GetObject("FreeShapeCheckBoxKanagawa.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxKanagawa.Location = new System.Drawing.Point(128, 152);
			this.FreeShapeCheckBoxKanagawa.Name = "FreeShapeCheckBoxKanagawa";
			this.FreeShapeCheckBoxKanagawa.NormalCheckedImage = resources.GetObject("FreeShapeCheckBoxKanagawa.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxKanagawa.NormalUncheckedImage = resources.GetObject("FreeShapeCheckBoxKanagawa.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxKanagawa.Size = new System.Drawing.Size(164, 96);
			this.FreeShapeCheckBoxKanagawa.TabIndex = 4;
			this.FreeShapeCheckBoxKanagawa.ZyxCode = 417026468;
			this.FreeShapeCheckBoxKanagawa.ZyxData = 632452820962812500;
			// 
			// FreeShapeCheckBoxTokyo
			// 
			this.FreeShapeCheckBoxTokyo.ActiveUncheckedImage = resources.GetObject("FreeShapeCheckBoxTokyo.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxTokyo.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeCheckBoxTokyo.FitRegionToStateImage = true;
			this.FreeShapeCheckBoxTokyo.HoverUncheckedImage = resources.GetObject("FreeShapeCheckBoxTokyo.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxTokyo.Location = new System.Drawing.Point(136, 96);
			this.FreeShapeCheckBoxTokyo.Name = "FreeShapeCheckBoxTokyo";
			this.FreeShapeCheckBoxTokyo.NormalCheckedImage = resources.GetObject("FreeShapeCheckBoxTokyo.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxTokyo.NormalUncheckedImage = resources.GetObject("FreeShapeCheckBoxTokyo.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxTokyo.Size = new System.Drawing.Size(178, 83);
			this.FreeShapeCheckBoxTokyo.TabIndex = 3;
			this.FreeShapeCheckBoxTokyo.ZyxCode = 1967268690;
			this.FreeShapeCheckBoxTokyo.ZyxData = 632452820965312500;
			// 
			// FreeShapeCheckBoxSaitama
			// 
			this.FreeShapeCheckBoxSaitama.ActiveUncheckedImage = resources.GetObject("FreeShapeCheckBoxSaitama.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxSaitama.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeCheckBoxSaitama.FitRegionToStateImage = true;
			this.FreeShapeCheckBoxSaitama.HoverUncheckedImage = resources.GetObject("FreeShapeCheckBoxSaitama.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxSaitama.Location = new System.Drawing.Point(104, 8);
			this.FreeShapeCheckBoxSaitama.Name = "FreeShapeCheckBoxSaitama";
			this.FreeShapeCheckBoxSaitama.NormalCheckedImage = resources.GetObject("FreeShapeCheckBoxSaitama.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxSaitama.NormalUncheckedImage = resources.GetObject("FreeShapeCheckBoxSaitama.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxSaitama.Size = new System.Drawing.Size(207, 105);
			this.FreeShapeCheckBoxSaitama.TabIndex = 1;
			this.FreeShapeCheckBoxSaitama.ZyxCode = 348924995;
			this.FreeShapeCheckBoxSaitama.ZyxData = 632452820967500000;
			// 
			// FreeShapeCheckBoxYamanashi
			// 
			this.FreeShapeCheckBoxYamanashi.ActiveUncheckedImage = resources.GetObject("FreeShapeCheckBoxYamanashi.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxYamanashi.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeCheckBoxYamanashi.FitRegionToStateImage = true;
			this.FreeShapeCheckBoxYamanashi.HoverUncheckedImage = resources.GetObject("FreeShapeCheckBoxYamanashi.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxYamanashi.Location = new System.Drawing.Point(8, 64);
			this.FreeShapeCheckBoxYamanashi.Name = "FreeShapeCheckBoxYamanashi";
			this.FreeShapeCheckBoxYamanashi.NormalCheckedImage = resources.GetObject("FreeShapeCheckBoxYamanashi.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxYamanashi.NormalUncheckedImage = resources.GetObject("FreeShapeCheckBoxYamanashi.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBoxYamanashi.Size = new System.Drawing.Size(171, 180);
			this.FreeShapeCheckBoxYamanashi.TabIndex = 0;
			this.FreeShapeCheckBoxYamanashi.ZyxCode = 782981560;
			this.FreeShapeCheckBoxYamanashi.ZyxData = 632452820970625000;
			// 
			// TabPage3
			// 
			this.TabPage3.BackgroundImage = resources.GetObject("TabPage3.BackgroundImage") as System.Drawing.Image;
			this.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.TabPage3.Controls.Add(this.FreeShapeRadioButtonSaitama);
			this.TabPage3.Controls.Add(this.FreeShapeRadioButtonChiba);
			this.TabPage3.Controls.Add(this.FreeShapeRadioButtonTokyo);
			this.TabPage3.Controls.Add(this.FreeShapeRadioButtonKanagawa);
			this.TabPage3.Controls.Add(this.FreeShapeRadioButtonYamanashi);
			this.TabPage3.Location = new System.Drawing.Point(4, 24);
			this.TabPage3.Name = "TabPage3";
			this.TabPage3.Size = new System.Drawing.Size(496, 317);
			this.TabPage3.TabIndex = 2;
			this.TabPage3.Text = "FreeShapeRadioButton";
			// 
			// FreeShapeRadioButtonSaitama
			// 
			this.FreeShapeRadioButtonSaitama.ActiveUncheckedImage = resources.GetObject("FreeShapeRadioButtonSaitama.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonSaitama.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeRadioButtonSaitama.FitRegionToStateImage = true;
			this.FreeShapeRadioButtonSaitama.HoverUncheckedImage = resources.GetObject("FreeShapeRadioButtonSaitama.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonSaitama.Location = new System.Drawing.Point(104, 8);
			this.FreeShapeRadioButtonSaitama.Name = "FreeShapeRadioButtonSaitama";
			this.FreeShapeRadioButtonSaitama.NormalCheckedImage = resources.GetObject("FreeShapeRadioButtonSaitama.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonSaitama.NormalUncheckedImage = resources.GetObject("FreeShapeRadioButtonSaitama.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonSaitama.Size = new System.Drawing.Size(207, 105);
			this.FreeShapeRadioButtonSaitama.TabIndex = 4;
			this.FreeShapeRadioButtonSaitama.ZyxCode = 509081245;
			this.FreeShapeRadioButtonSaitama.ZyxData = 632452821127656250;
			// 
			// FreeShapeRadioButtonChiba
			// 
			this.FreeShapeRadioButtonChiba.ActiveUncheckedImage = resources.GetObject("FreeShapeRadioButtonChiba.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonChiba.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeRadioButtonChiba.FitRegionToStateImage = true;
			this.FreeShapeRadioButtonChiba.HoverUncheckedImage = resources.GetObject("FreeShapeRadioButtonChiba.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonChiba.Location = new System.Drawing.Point(288, 48);
			this.FreeShapeRadioButtonChiba.Name = "FreeShapeRadioButtonChiba";
			this.FreeShapeRadioButtonChiba.NormalCheckedImage = resources.GetObject("FreeShapeRadioButtonChiba.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonChiba.NormalUncheckedImage = resources.GetObject("FreeShapeRadioButtonChiba.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonChiba.Size = new System.Drawing.Size(195, 255);
			this.FreeShapeRadioButtonChiba.TabIndex = 3;
			this.FreeShapeRadioButtonChiba.ZyxCode = 37020723;
			this.FreeShapeRadioButtonChiba.ZyxData = 632452821130781250;
			// 
			// FreeShapeRadioButtonTokyo
			// 
			this.FreeShapeRadioButtonTokyo.ActiveUncheckedImage = resources.GetObject("FreeShapeRadioButtonTokyo.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonTokyo.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeRadioButtonTokyo.FitRegionToStateImage = true;
			this.FreeShapeRadioButtonTokyo.HoverUncheckedImage = resources.GetObject("FreeShapeRadioButtonTokyo.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonTokyo.Location = new System.Drawing.Point(136, 96);
			this.FreeShapeRadioButtonTokyo.Name = "FreeShapeRadioButtonTokyo";
			this.FreeShapeRadioButtonTokyo.NormalCheckedImage = resources.GetObject("FreeShapeRadioButtonTokyo.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonTokyo.NormalUncheckedImage = resources.GetObject("FreeShapeRadioButtonTokyo.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonTokyo.Size = new System.Drawing.Size(178, 83);
			this.FreeShapeRadioButtonTokyo.TabIndex = 2;
			this.FreeShapeRadioButtonTokyo.ZyxCode = 93776579;
			this.FreeShapeRadioButtonTokyo.ZyxData = 632452821138125000;
			// 
			// FreeShapeRadioButtonKanagawa
			// 
			this.FreeShapeRadioButtonKanagawa.ActiveUncheckedImage = resources.GetObject("FreeShapeRadioButtonKanagawa.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonKanagawa.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeRadioButtonKanagawa.FitRegionToStateImage = true;
			this.FreeShapeRadioButtonKanagawa.HoverUncheckedImage = resources.GetObject("FreeShapeRadioButtonKanagawa.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonKanagawa.Location = new System.Drawing.Point(128, 152);
			this.FreeShapeRadioButtonKanagawa.Name = "FreeShapeRadioButtonKanagawa";
			this.FreeShapeRadioButtonKanagawa.NormalCheckedImage = resources.GetObject("FreeShapeRadioButtonKanagawa.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonKanagawa.NormalUncheckedImage = resources.GetObject("FreeShapeRadioButtonKanagawa.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonKanagawa.Size = new System.Drawing.Size(164, 96);
			this.FreeShapeRadioButtonKanagawa.TabIndex = 1;
			this.FreeShapeRadioButtonKanagawa.ZyxCode = 594526468;
			this.FreeShapeRadioButtonKanagawa.ZyxData = 632452821140312500;
			// 
			// FreeShapeRadioButtonYamanashi
			// 
			this.FreeShapeRadioButtonYamanashi.ActiveUncheckedImage = resources.GetObject("FreeShapeRadioButtonYamanashi.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonYamanashi.Appearance = System.Windows.Forms.Appearance.Button;
			this.FreeShapeRadioButtonYamanashi.FitRegionToStateImage = true;
			this.FreeShapeRadioButtonYamanashi.HoverUncheckedImage = resources.GetObject("FreeShapeRadioButtonYamanashi.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonYamanashi.Location = new System.Drawing.Point(8, 64);
			this.FreeShapeRadioButtonYamanashi.Name = "FreeShapeRadioButtonYamanashi";
			this.FreeShapeRadioButtonYamanashi.NormalCheckedImage = resources.GetObject("FreeShapeRadioButtonYamanashi.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonYamanashi.NormalUncheckedImage = resources.GetObject("FreeShapeRadioButtonYamanashi.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButtonYamanashi.Size = new System.Drawing.Size(171, 180);
			this.FreeShapeRadioButtonYamanashi.TabIndex = 0;
			this.FreeShapeRadioButtonYamanashi.ZyxCode = 955169060;
			this.FreeShapeRadioButtonYamanashi.ZyxData = 632452821142812500;
			// 
			// TWinForm1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(518, 357);
			this.Controls.Add(this.TabControl1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "TWinForm1";
			this.Text = "FreeShapeButton Sample5";
			this.TabControl1.ResumeLayout(false);
			this.TabPage1.ResumeLayout(false);
			this.TabPage2.ResumeLayout(false);
			this.TabPage3.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
		protected override void Dispose( bool Disposing )
		{
			// Owned components are released only on explicit disposal, not during finalization.
			if( Disposing )
			{
				if(Components != null)
					Components.Dispose();
			}
			base.Dispose( Disposing );
		}

		/// <summary>
		/// All controls exist only after InitializeComponent returns.
		/// </summary>
		public TWinForm1()
		{
			InitializeComponent();
		}
	}
}
