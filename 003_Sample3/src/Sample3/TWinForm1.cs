/*
 * Shows a fixed-size window with two group boxes, one of three image-based check boxes and one of
 * three image-based radio buttons.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Dalvafen.FreeShapeButton;

namespace Sample3
{
	public class TWinForm1 : Form
	{
		private Container Components;
		private GroupBox GroupBox1;
		private GroupBox GroupBox2;
		private FreeShapeCheckBox FreeShapeCheckBox1;
		private FreeShapeCheckBox FreeShapeCheckBox2;
		private FreeShapeCheckBox FreeShapeCheckBox3;
		private FreeShapeRadioButton FreeShapeRadioButton1;
		private FreeShapeRadioButton FreeShapeRadioButton2;
		private FreeShapeRadioButton FreeShapeRadioButton3;
		
		public TWinForm1()
		{
			// Windows フォーム デザイナ サポートに必要です。
			this.InitializeComponent();
		}
		/// <summary>
		/// Loads state bitmaps from the form's resources; layout stays suspended until every child
		/// is added, then resumes once.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager __resourceManager = new System.Resources.ResourceManager(typeof(TWinForm1));
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.FreeShapeCheckBox3 = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
			this.FreeShapeCheckBox2 = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
			this.FreeShapeCheckBox1 = new Dalvafen.FreeShapeButton.FreeShapeCheckBox();
			this.GroupBox2 = new System.Windows.Forms.GroupBox();
			this.FreeShapeRadioButton3 = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
			this.FreeShapeRadioButton2 = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
			this.FreeShapeRadioButton1 = new Dalvafen.FreeShapeButton.FreeShapeRadioButton();
			this.GroupBox1.SuspendLayout();
			this.GroupBox2.SuspendLayout();
			this.SuspendLayout();
			// GroupBox1
			this.GroupBox1.Controls.Add(this.FreeShapeCheckBox3);
			this.GroupBox1.Controls.Add(this.FreeShapeCheckBox2);
			this.GroupBox1.Controls.Add(this.FreeShapeCheckBox1);
			this.GroupBox1.Location = new System.Drawing.Point(9, 8);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(160, 152);
			this.GroupBox1.TabIndex = 0;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "FreeShapeCheckBox";
			// FreeShapeCheckBox3
			this.FreeShapeCheckBox3.ActiveCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox3.ActiveCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox3.ActiveFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeCheckBox3.ActiveForeColor = System.Drawing.Color.Red;
			this.FreeShapeCheckBox3.ActiveUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox3.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox3.HoverCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox3.HoverCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox3.HoverFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeCheckBox3.HoverForeColor = System.Drawing.Color.Blue;
			this.FreeShapeCheckBox3.HoverUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox3.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox3.Location = new System.Drawing.Point(8, 112);
			this.FreeShapeCheckBox3.Name = "FreeShapeCheckBox3";
			this.FreeShapeCheckBox3.NormalCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox3.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox3.NormalUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox3.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox3.Size = new System.Drawing.Size(144, 32);
			this.FreeShapeCheckBox3.TabIndex = 2;
			this.FreeShapeCheckBox3.Text = "FreeShapeCheckBox3";
			this.FreeShapeCheckBox3.ZyxCode = 287205346;
			this.FreeShapeCheckBox3.ZyxData = (System.Int64)632452274605937500L;
			// FreeShapeCheckBox2
			this.FreeShapeCheckBox2.ActiveCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox2.ActiveCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox2.ActiveFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeCheckBox2.ActiveForeColor = System.Drawing.Color.Red;
			this.FreeShapeCheckBox2.ActiveUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox2.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox2.HoverCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox2.HoverCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox2.HoverFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeCheckBox2.HoverForeColor = System.Drawing.Color.Blue;
			this.FreeShapeCheckBox2.HoverUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox2.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox2.Location = new System.Drawing.Point(8, 64);
			this.FreeShapeCheckBox2.Name = "FreeShapeCheckBox2";
			this.FreeShapeCheckBox2.NormalCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox2.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox2.NormalUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox2.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox2.Size = new System.Drawing.Size(144, 32);
			this.FreeShapeCheckBox2.TabIndex = 1;
			this.FreeShapeCheckBox2.Text = "FreeShapeCheckBox2";
			this.FreeShapeCheckBox2.ZyxCode = 287205346;
			this.FreeShapeCheckBox2.ZyxData = (System.Int64)632452274605937500L;
			// FreeShapeCheckBox1
			this.FreeShapeCheckBox1.ActiveCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox1.ActiveCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox1.ActiveFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeCheckBox1.ActiveForeColor = System.Drawing.Color.Red;
			this.FreeShapeCheckBox1.ActiveUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox1.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox1.HoverCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox1.HoverCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox1.HoverFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeCheckBox1.HoverForeColor = System.Drawing.Color.Blue;
			this.FreeShapeCheckBox1.HoverUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox1.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox1.Location = new System.Drawing.Point(8, 16);
			this.FreeShapeCheckBox1.Name = "FreeShapeCheckBox1";
			this.FreeShapeCheckBox1.NormalCheckedImage = __resourceManager.GetObject("FreeShapeCheckBox1.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox1.NormalUncheckedImage = __resourceManager.GetObject("FreeShapeCheckBox1.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeCheckBox1.Size = new System.Drawing.Size(144, 32);
			this.FreeShapeCheckBox1.TabIndex = 0;
			this.FreeShapeCheckBox1.Text = "FreeShapeCheckBox1";
			this.FreeShapeCheckBox1.ZyxCode = 287361596;
			this.FreeShapeCheckBox1.ZyxData = (System.Int64)632452274606093750L;
			// GroupBox2
			this.GroupBox2.Controls.Add(this.FreeShapeRadioButton3);
			this.GroupBox2.Controls.Add(this.FreeShapeRadioButton2);
			this.GroupBox2.Controls.Add(this.FreeShapeRadioButton1);
			this.GroupBox2.Location = new System.Drawing.Point(177, 8);
			this.GroupBox2.Name = "GroupBox2";
			this.GroupBox2.Size = new System.Drawing.Size(192, 152);
			this.GroupBox2.TabIndex = 1;
			this.GroupBox2.TabStop = false;
			this.GroupBox2.Text = "FreeShapeRadioButton";
			// FreeShapeRadioButton3
			this.FreeShapeRadioButton3.ActiveFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeRadioButton3.ActiveForeColor = System.Drawing.Color.Red;
			this.FreeShapeRadioButton3.ActiveUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton3.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton3.HoverCheckedImage = __resourceManager.GetObject("FreeShapeRadioButton3.HoverCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton3.HoverFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeRadioButton3.HoverForeColor = System.Drawing.Color.Blue;
			this.FreeShapeRadioButton3.HoverUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton3.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton3.Location = new System.Drawing.Point(8, 112);
			this.FreeShapeRadioButton3.Name = "FreeShapeRadioButton3";
			this.FreeShapeRadioButton3.NormalCheckedImage = __resourceManager.GetObject("FreeShapeRadioButton3.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton3.NormalUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton3.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton3.Size = new System.Drawing.Size(176, 32);
			this.FreeShapeRadioButton3.TabIndex = 2;
			this.FreeShapeRadioButton3.Text = "FreeShapeRadioButton3";
			this.FreeShapeRadioButton3.ZyxCode = 293763934;
			this.FreeShapeRadioButton3.ZyxData = (System.Int64)632452274605000000L;
			// FreeShapeRadioButton2
			this.FreeShapeRadioButton2.ActiveCheckedImage = __resourceManager.GetObject("FreeShapeRadioButton2.ActiveCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton2.ActiveFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeRadioButton2.ActiveForeColor = System.Drawing.Color.Red;
			this.FreeShapeRadioButton2.ActiveUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton2.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton2.HoverCheckedImage = __resourceManager.GetObject("FreeShapeRadioButton2.HoverCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton2.HoverFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeRadioButton2.HoverForeColor = System.Drawing.Color.Blue;
			this.FreeShapeRadioButton2.HoverUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton2.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton2.Location = new System.Drawing.Point(8, 64);
			this.FreeShapeRadioButton2.Name = "FreeShapeRadioButton2";
			this.FreeShapeRadioButton2.NormalCheckedImage = __resourceManager.GetObject("FreeShapeRadioButton2.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton2.NormalUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton2.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton2.Size = new System.Drawing.Size(176, 32);
			this.FreeShapeRadioButton2.TabIndex = 1;
			this.FreeShapeRadioButton2.Text = "FreeShapeRadioButton2";
			this.FreeShapeRadioButton2.ZyxCode = 294076434;
			this.FreeShapeRadioButton2.ZyxData = (System.Int64)632452274605312500L;
			// FreeShapeRadioButton1
			this.FreeShapeRadioButton1.ActiveCheckedImage = __resourceManager.GetObject("FreeShapeRadioButton1.ActiveCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton1.ActiveFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeRadioButton1.ActiveForeColor = System.Drawing.Color.Red;
			this.FreeShapeRadioButton1.ActiveUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton1.ActiveUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton1.HoverCheckedImage = __resourceManager.GetObject("FreeShapeRadioButton1.HoverCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton1.HoverFont = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(128)));
			this.FreeShapeRadioButton1.HoverForeColor = System.Drawing.Color.Blue;
			this.FreeShapeRadioButton1.HoverUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton1.HoverUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton1.Location = new System.Drawing.Point(8, 16);
			this.FreeShapeRadioButton1.Name = "FreeShapeRadioButton1";
			this.FreeShapeRadioButton1.NormalCheckedImage = __resourceManager.GetObject("FreeShapeRadioButton1.NormalCheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton1.NormalUncheckedImage = __resourceManager.GetObject("FreeShapeRadioButton1.NormalUncheckedImage") as System.Drawing.Bitmap;
			this.FreeShapeRadioButton1.Size = new System.Drawing.Size(176, 32);
			this.FreeShapeRadioButton1.TabIndex = 0;
			this.FreeShapeRadioButton1.Text = "FreeShapeRadioButton1";
			this.FreeShapeRadioButton1.ZyxCode = 294388934;
			this.FreeShapeRadioButton1.ZyxData = (System.Int64)632452274605625000L;
			// TWinForm1
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(376, 167);
			this.Controls.Add(this.GroupBox2);
			this.Controls.Add(this.GroupBox1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "TWinForm1";
			this.Text = "FreeShapeButton Sample3";
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox2.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		protected override void Dispose(bool Disposing)
		{
			// Components is disposed only on explicit disposal.
			if (Disposing && Components != null)
			     Components.Dispose();
			
			base.Dispose(Disposing);
		}
	}
}
