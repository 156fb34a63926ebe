/*
 * Builds a fixed-size sample window holding one free-shape button and two rows of five free-shape
 * check boxes and radio buttons, each drawn from bitmaps loaded from the form's resources. A plain
 * check box at the top copies its state into the FitRegionToStateImage property of all eleven
 * custom controls. Its handler reaches the two rows through arrays that the Load handler fills, so
 * Load must run before the check box changes.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using Dalvafen.FreeShapeButton;

namespace Sample1
{
    public class TWinForm1 : Form
    {
        private System.ComponentModel.Container Components;
        private GroupBox GroupBoxFreeShapeButton;
        private FreeShapeButton freeShapeButtonDalvafen;

        private GroupBox GroupBoxFreeShapeCheckBox;

        private FreeShapeCheckBox freeShapeCheckBoxKo;

        /// <summary>
        /// Slots 0 to 4 get the check boxes from left to right in TWinForm1_Load; until then every
        /// slot is null.
        /// </summary>
        internal FreeShapeCheckBox[] freeShapeCheckBoxArray = new FreeShapeCheckBox[6];

        private FreeShapeCheckBox freeShapeCheckBoxMu;

        private FreeShapeCheckBox freeShapeCheckBoxRa;

        private FreeShapeCheckBox freeShapeCheckBoxTsu;

        private GroupBox GroupBoxFreeShapeRadioButton;

        private FreeShapeRadioButton freeShapeRadioButtonKo;

        internal FreeShapeRadioButton[] freeShapeRadioButtonArray = new FreeShapeRadioButton[6];

        private FreeShapeRadioButton freeShapeRadioButtonMu;

        private FreeShapeRadioButton freeShapeRadioButtonRa;

        private FreeShapeRadioButton freeShapeRadioButtonTsu;

        private CheckBox checkBoxFitRegionToStateImage;
        private FreeShapeCheckBox freeShapeCheckBoxDo;
        private FreeShapeRadioButton freeShapeRadioButtonDo;

        public TWinForm1() : base()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Layout of the group boxes and the form is suspended while children are added and placed,
        /// then resumed without forcing an immediate layout pass.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Sample1.TWinForm1));
            this.GroupBoxFreeShapeButton = new System.Windows.Forms.GroupBox();
            this.freeShapeButtonDalvafen = new Dalvafen.FreeShapeButton.FreeShapeButton();
            this.GroupBoxFreeShapeCheckBox = new System.Windows.Forms.GroupBox();
            this.freeShapeCheckBoxDo = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
            this.freeShapeCheckBoxTsu = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
            this.freeShapeCheckBoxRa = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
            this.freeShapeCheckBoxMu = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
            this.freeShapeCheckBoxKo = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
            this.GroupBoxFreeShapeRadioButton = new System.Windows.Forms.GroupBox();
            this.freeShapeRadioButtonDo = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
            this.freeShapeRadioButtonTsu = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
            this.freeShapeRadioButtonRa = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
            this.freeShapeRadioButtonMu = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
            this.freeShapeRadioButtonKo = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
            this.checkBoxFitRegionToStateImage = new System.Windows.Forms.CheckBox();
            this.GroupBoxFreeShapeButton.SuspendLayout();
            this.GroupBoxFreeShapeCheckBox.SuspendLayout();
            this.GroupBoxFreeShapeRadioButton.SuspendLayout();
            this.SuspendLayout();

            //GroupBoxFreeShapeButton
            this.GroupBoxFreeShapeButton.Controls.Add(this.freeShapeButtonDalvafen);
            this.GroupBoxFreeShapeButton.Location = new System.Drawing.Point(25, 40);
            this.GroupBoxFreeShapeButton.Name = "GroupBoxFreeShapeButton";
            this.GroupBoxFreeShapeButton.Size = new System.Drawing.Size(192, 64);
            this.GroupBoxFreeShapeButton.TabIndex = 0;
            this.GroupBoxFreeShapeButton.TabStop = false;
            this.GroupBoxFreeShapeButton.Text = "FreeShapeButton";

            //freeShapeButtonDalvafen
            this.freeShapeButtonDalvafen.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonDalvafen.ActiveImage")));
            this.freeShapeButtonDalvafen.BackColor = System.Drawing.Color.White;
            this.freeShapeButtonDalvafen.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeButtonDalvafen.HoverImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonDalvafen.HoverImage")));
            this.freeShapeButtonDalvafen.Location = new System.Drawing.Point(8, 16);
            this.freeShapeButtonDalvafen.Name = "freeShapeButtonDalvafen";
            this.freeShapeButtonDalvafen.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonDalvafen.NormalImage")));
            this.freeShapeButtonDalvafen.Size = new System.Drawing.Size(179, 39);
            this.freeShapeButtonDalvafen.TabIndex = 0;
            this.freeShapeButtonDalvafen.ZyxCode = 983261406;
            this.freeShapeButtonDalvafen.ZyxData = 632452272953281250L;

            //GroupBoxFreeShapeCheckBox
            this.GroupBoxFreeShapeCheckBox.Controls.Add(this.freeShapeCheckBoxDo);
            this.GroupBoxFreeShapeCheckBox.Controls.Add(this.freeShapeCheckBoxTsu);
            this.GroupBoxFreeShapeCheckBox.Controls.Add(this.freeShapeCheckBoxRa);
            this.GroupBoxFreeShapeCheckBox.Controls.Add(this.freeShapeCheckBoxMu);
            this.GroupBoxFreeShapeCheckBox.Controls.Add(this.freeShapeCheckBoxKo);
            this.GroupBoxFreeShapeCheckBox.Location = new System.Drawing.Point(25, 112);
            this.GroupBoxFreeShapeCheckBox.Name = "GroupBoxFreeShapeCheckBox";
            this.GroupBoxFreeShapeCheckBox.Size = new System.Drawing.Size(264, 72);
            this.GroupBoxFreeShapeCheckBox.TabIndex = 1;
            this.GroupBoxFreeShapeCheckBox.TabStop = false;
            this.GroupBoxFreeShapeCheckBox.Text = "FreeShapeCheckBox";

            //freeShapeCheckBoxDo
            this.freeShapeCheckBoxDo.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxDo.ActiveUncheckedImage")));
            this.freeShapeCheckBoxDo.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeCheckBoxDo.BackColor = System.Drawing.Color.White;
            this.freeShapeCheckBoxDo.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeCheckBoxDo.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxDo.HoverUncheckedImage")));
            this.freeShapeCheckBoxDo.Location = new System.Drawing.Point(213, 16);
            this.freeShapeCheckBoxDo.Name = "freeShapeCheckBoxDo";
            this.freeShapeCheckBoxDo.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxDo.NormalCheckedImage")));
            this.freeShapeCheckBoxDo.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxDo.NormalUncheckedImage")));
            this.freeShapeCheckBoxDo.Size = new System.Drawing.Size(41, 47);
            this.freeShapeCheckBoxDo.TabIndex = 4;
            this.freeShapeCheckBoxDo.ZyxCode = 156966420;
            this.freeShapeCheckBoxDo.ZyxData = 632452272951562500L;

            //freeShapeCheckBoxTsu
            this.freeShapeCheckBoxTsu.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxTsu.ActiveUncheckedImage")));
            this.freeShapeCheckBoxTsu.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeCheckBoxTsu.BackColor = System.Drawing.Color.White;
            this.freeShapeCheckBoxTsu.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeCheckBoxTsu.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxTsu.HoverUncheckedImage")));
            this.freeShapeCheckBoxTsu.Location = new System.Drawing.Point(163, 16);
            this.freeShapeCheckBoxTsu.Name = "freeShapeCheckBoxTsu";
            this.freeShapeCheckBoxTsu.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxTsu.NormalCheckedImage")));
            this.freeShapeCheckBoxTsu.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxTsu.NormalUncheckedImage")));
            this.freeShapeCheckBoxTsu.Size = new System.Drawing.Size(49, 47);
            this.freeShapeCheckBoxTsu.TabIndex = 3;
            this.freeShapeCheckBoxTsu.ZyxCode = 230594576;
            this.freeShapeCheckBoxTsu.ZyxData = 632452272951875000L;

            //freeShapeCheckBoxRa
            this.freeShapeCheckBoxRa.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxRa.ActiveUncheckedImage")));
            this.freeShapeCheckBoxRa.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeCheckBoxRa.BackColor = System.Drawing.Color.White;
            this.freeShapeCheckBoxRa.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeCheckBoxRa.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxRa.HoverUncheckedImage")));
            this.freeShapeCheckBoxRa.Location = new System.Drawing.Point(111, 16);
            this.freeShapeCheckBoxRa.Name = "freeShapeCheckBoxRa";
            this.freeShapeCheckBoxRa.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxRa.NormalCheckedImage")));
            this.freeShapeCheckBoxRa.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxRa.NormalUncheckedImage")));
            this.freeShapeCheckBoxRa.Size = new System.Drawing.Size(51, 47);
            this.freeShapeCheckBoxRa.TabIndex = 2;
            this.freeShapeCheckBoxRa.ZyxCode = 1256684284;
            this.freeShapeCheckBoxRa.ZyxData = 632452272952187500L;

            //freeShapeCheckBoxMu
            this.freeShapeCheckBoxMu.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxMu.ActiveUncheckedImage")));
            this.freeShapeCheckBoxMu.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeCheckBoxMu.BackColor = System.Drawing.Color.White;
            this.freeShapeCheckBoxMu.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeCheckBoxMu.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxMu.HoverUncheckedImage")));
            this.freeShapeCheckBoxMu.Location = new System.Drawing.Point(56, 16);
            this.freeShapeCheckBoxMu.Name = "freeShapeCheckBoxMu";
            this.freeShapeCheckBoxMu.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxMu.NormalCheckedImage")));
            this.freeShapeCheckBoxMu.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxMu.NormalUncheckedImage")));
            this.freeShapeCheckBoxMu.Size = new System.Drawing.Size(55, 47);
            this.freeShapeCheckBoxMu.TabIndex = 1;
            this.freeShapeCheckBoxMu.ZyxCode = 50540691;
            this.freeShapeCheckBoxMu.ZyxData = 632452272952656250L;

            //freeShapeCheckBoxKo
            this.freeShapeCheckBoxKo.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxKo.ActiveUncheckedImage")));
            this.freeShapeCheckBoxKo.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeCheckBoxKo.BackColor = System.Drawing.Color.White;
            this.freeShapeCheckBoxKo.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeCheckBoxKo.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxKo.HoverUncheckedImage")));
            this.freeShapeCheckBoxKo.Location = new System.Drawing.Point(8, 16);
            this.freeShapeCheckBoxKo.Name = "freeShapeCheckBoxKo";
            this.freeShapeCheckBoxKo.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxKo.NormalCheckedImage")));
            this.freeShapeCheckBoxKo.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeCheckBoxKo.NormalUncheckedImage")));
            this.freeShapeCheckBoxKo.Size = new System.Drawing.Size(46, 47);
            this.freeShapeCheckBoxKo.TabIndex = 0;
            this.freeShapeCheckBoxKo.ZyxCode = 8815515;
            this.freeShapeCheckBoxKo.ZyxData = 632452272952968750L;

            //GroupBoxFreeShapeRadioButton
            this.GroupBoxFreeShapeRadioButton.Controls.Add(this.freeShapeRadioButtonDo);
            this.GroupBoxFreeShapeRadioButton.Controls.Add(this.freeShapeRadioButtonTsu);
            this.GroupBoxFreeShapeRadioButton.Controls.Add(this.freeShapeRadioButtonRa);
            this.GroupBoxFreeShapeRadioButton.Controls.Add(this.freeShapeRadioButtonMu);
            this.GroupBoxFreeShapeRadioButton.Controls.Add(this.freeShapeRadioButtonKo);
            this.GroupBoxFreeShapeRadioButton.Location = new System.Drawing.Point(25, 192);
            this.GroupBoxFreeShapeRadioButton.Name = "GroupBoxFreeShapeRadioButton";
            this.GroupBoxFreeShapeRadioButton.Size = new System.Drawing.Size(264, 72);
            this.GroupBoxFreeShapeRadioButton.TabIndex = 2;
            this.GroupBoxFreeShapeRadioButton.TabStop = false;
            this.GroupBoxFreeShapeRadioButton.Text = "FreeShapeRadioButton";

            //freeShapeRadioButtonDo
            this.freeShapeRadioButtonDo.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonDo.ActiveUncheckedImage")));
            this.freeShapeRadioButtonDo.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeRadioButtonDo.BackColor = System.Drawing.Color.White;
            this.freeShapeRadioButtonDo.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeRadioButtonDo.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonDo.HoverUncheckedImage")));
            this.freeShapeRadioButtonDo.Location = new System.Drawing.Point(205, 16);
            this.freeShapeRadioButtonDo.Name = "freeShapeRadioButtonDo";
            this.freeShapeRadioButtonDo.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonDo.NormalCheckedImage")));
            this.freeShapeRadioButtonDo.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonDo.NormalUncheckedImage")));
            this.freeShapeRadioButtonDo.Size = new System.Drawing.Size(47, 45);
            this.freeShapeRadioButtonDo.TabIndex = 4;
            this.freeShapeRadioButtonDo.ZyxCode = 1135628712;
            this.freeShapeRadioButtonDo.ZyxData = 632452272949687500L;

            //freeShapeRadioButtonTsu
            this.freeShapeRadioButtonTsu.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonTsu.ActiveUncheckedImage")));
            this.freeShapeRadioButtonTsu.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeRadioButtonTsu.BackColor = System.Drawing.Color.White;
            this.freeShapeRadioButtonTsu.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeRadioButtonTsu.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonTsu.HoverUncheckedImage")));
            this.freeShapeRadioButtonTsu.Location = new System.Drawing.Point(155, 16);
            this.freeShapeRadioButtonTsu.Name = "freeShapeRadioButtonTsu";
            this.freeShapeRadioButtonTsu.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonTsu.NormalCheckedImage")));
            this.freeShapeRadioButtonTsu.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonTsu.NormalUncheckedImage")));
            this.freeShapeRadioButtonTsu.Size = new System.Drawing.Size(49, 45);
            this.freeShapeRadioButtonTsu.TabIndex = 3;
            this.freeShapeRadioButtonTsu.ZyxCode = 34668160;
            this.freeShapeRadioButtonTsu.ZyxData = 632452272950156250L;

            //freeShapeRadioButtonRa
            this.freeShapeRadioButtonRa.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonRa.ActiveUncheckedImage")));
            this.freeShapeRadioButtonRa.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeRadioButtonRa.BackColor = System.Drawing.Color.White;
            this.freeShapeRadioButtonRa.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeRadioButtonRa.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonRa.HoverUncheckedImage")));
            this.freeShapeRadioButtonRa.Location = new System.Drawing.Point(108, 16);
            this.freeShapeRadioButtonRa.Name = "freeShapeRadioButtonRa";
            this.freeShapeRadioButtonRa.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonRa.NormalCheckedImage")));
            this.freeShapeRadioButtonRa.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonRa.NormalUncheckedImage")));
            this.freeShapeRadioButtonRa.Size = new System.Drawing.Size(46, 45);
            this.freeShapeRadioButtonRa.TabIndex = 2;
            this.freeShapeRadioButtonRa.ZyxCode = 119616995;
            this.freeShapeRadioButtonRa.ZyxData = 632452272950468750L;

            //freeShapeRadioButtonMu
            this.freeShapeRadioButtonMu.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonMu.ActiveUncheckedImage")));
            this.freeShapeRadioButtonMu.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeRadioButtonMu.BackColor = System.Drawing.Color.White;
            this.freeShapeRadioButtonMu.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeRadioButtonMu.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonMu.HoverUncheckedImage")));
            this.freeShapeRadioButtonMu.Location = new System.Drawing.Point(49, 16);
            this.freeShapeRadioButtonMu.Name = "freeShapeRadioButtonMu";
            this.freeShapeRadioButtonMu.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonMu.NormalCheckedImage")));
            this.freeShapeRadioButtonMu.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonMu.NormalUncheckedImage")));
            this.freeShapeRadioButtonMu.Size = new System.Drawing.Size(58, 45);
            this.freeShapeRadioButtonMu.TabIndex = 1;
            this.freeShapeRadioButtonMu.ZyxCode = 25555084;
            this.freeShapeRadioButtonMu.ZyxData = 632452272950781250L;

            //freeShapeRadioButtonKo
            this.freeShapeRadioButtonKo.ActiveUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonKo.ActiveUncheckedImage")));
            this.freeShapeRadioButtonKo.Appearance = System.Windows.Forms.Appearance.Button;
            this.freeShapeRadioButtonKo.BackColor = System.Drawing.Color.White;
            this.freeShapeRadioButtonKo.Cursor = System.Windows.Forms.Cursors.Hand;
            this.freeShapeRadioButtonKo.HoverUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonKo.HoverUncheckedImage")));
            this.freeShapeRadioButtonKo.Location = new System.Drawing.Point(8, 16);
            this.freeShapeRadioButtonKo.Name = "freeShapeRadioButtonKo";
            this.freeShapeRadioButtonKo.NormalCheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonKo.NormalCheckedImage")));
            this.freeShapeRadioButtonKo.NormalUncheckedImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeRadioButtonKo.NormalUncheckedImage")));
            this.freeShapeRadioButtonKo.Size = new System.Drawing.Size(40, 45);
            this.freeShapeRadioButtonKo.TabIndex = 0;
            this.freeShapeRadioButtonKo.ZyxCode = 8733129;
            this.freeShapeRadioButtonKo.ZyxData = 632452272951250000L;

            //checkBoxFitRegionToStateImage
            this.checkBoxFitRegionToStateImage.Location = new System.Drawing.Point(25, 8);
            this.checkBoxFitRegionToStateImage.Name = "checkBoxFitRegionToStateImage";
            this.checkBoxFitRegionToStateImage.Size = new System.Drawing.Size(176, 24);
            this.checkBoxFitRegionToStateImage.TabIndex = 3;
            this.checkBoxFitRegionToStateImage.Text = "FitRegionToStateImage";
            this.checkBoxFitRegionToStateImage.CheckedChanged += new EventHandler(this.checkBoxFitRegionToStateImage_CheckedChanged);

            //TWinForm1
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
            this.ClientSize = new System.Drawing.Size(312, 271);
            this.Controls.Add(this.checkBoxFitRegionToStateImage);
            this.Controls.Add(this.GroupBoxFreeShapeRadioButton);
            this.Controls.Add(this.GroupBoxFreeShapeCheckBox);
            this.Controls.Add(this.GroupBoxFreeShapeButton);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "TWinForm1";
            this.Text = "FreeShapeButton Sample1";
            this.Load += new EventHandler(this.TWinForm1_Load);
            this.GroupBoxFreeShapeButton.ResumeLayout(false);
            this.GroupBoxFreeShapeCheckBox.ResumeLayout(false);
            this.GroupBoxFreeShapeRadioButton.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private void checkBoxFitRegionToStateImage_CheckedChanged(object sender, EventArgs e)
        {
            bool value = this.checkBoxFitRegionToStateImage.Checked;
            this.freeShapeButtonDalvafen.FitRegionToStateImage = value;

            // The bound 5 - 1 walks indices 0 to 4, the five slots Load fills; an empty slot would
            // throw NullReferenceException here.
            for (var i = 0; i <= 5 - 1; i++)
            {
                this.freeShapeCheckBoxArray[i].FitRegionToStateImage = value;
            }

            for (var i = 0; i <= 5 - 1; i++)
            {
                this.freeShapeRadioButtonArray[i].FitRegionToStateImage = value;
            }
        }

        /// <summary>
        /// Array order follows left-to-right position, which matches TabIndex 0 to 4 in each row.
        /// </summary>
        private void TWinForm1_Load(object sender, EventArgs e)
        {
            this.freeShapeCheckBoxArray[0] = this.freeShapeCheckBoxKo;
            this.freeShapeCheckBoxArray[1] = this.freeShapeCheckBoxMu;
            this.freeShapeCheckBoxArray[2] = this.freeShapeCheckBoxRa;
            this.freeShapeCheckBoxArray[3] = this.freeShapeCheckBoxTsu;
            this.freeShapeCheckBoxArray[4] = this.freeShapeCheckBoxDo;
            this.freeShapeRadioButtonArray[0] = this.freeShapeRadioButtonKo;
            this.freeShapeRadioButtonArray[1] = this.freeShapeRadioButtonMu;
            this.freeShapeRadioButtonArray[2] = this.freeShapeRadioButtonRa;
            this.freeShapeRadioButtonArray[3] = this.freeShapeRadioButtonTsu;
            this.freeShapeRadioButtonArray[4] = this.freeShapeRadioButtonDo;
        }

        protected override void Dispose(bool Disposing)
        {
            if (Disposing && (Components != null))
                Components.Dispose();

            base.Dispose(Disposing);
        }
    }
}
