/*
 * Shows a fixed-size window holding five image buttons laid out as a direction pad around a center
 * button. The constructor calls InitializeComponent, which loads each button's normal, hover and
 * active bitmaps from the form's resources and adds the buttons to the form. Main runs the form,
 * and Dispose releases the component container.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Dalvafen.FreeShapeButton;

namespace Sample2
{
        public class Form1 : System.Windows.Forms.Form
        {
                private Dalvafen.FreeShapeButton.FreeShapeButton freeShapeButtonRight;
                private Dalvafen.FreeShapeButton.FreeShapeButton freeShapeButtonLeft;
                private Dalvafen.FreeShapeButton.FreeShapeButton freeShapeButtonDown;
                private Dalvafen.FreeShapeButton.FreeShapeButton freeShapeButtonUp;
                private Dalvafen.FreeShapeButton.FreeShapeButton freeShapeButtonCenter;
                /// <summary>
                /// No component is added to this container here, so it stays null and Dispose
                /// checks for null first.
                /// </summary>
                private System.ComponentModel.Container components = null;
                
                public Form1()
                {
                        //
                        // Required for Windows Form Designer support
                        //
                        InitializeComponent();
                }
                
                protected override void Dispose( bool disposing )
                {
                        if( disposing )
                        {
                                if (components != null) {
                                        components.Dispose();
                                }
                        }
                        base.Dispose( disposing );
                }
                
                #region Windows Form Designer generated code
                /// <summary>
                /// Layout is suspended while the buttons are configured and resumed at the end.
                /// </summary>
                private void InitializeComponent()
                {
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			this.freeShapeButtonRight = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonLeft = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonDown = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonUp = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonCenter = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.SuspendLayout();
			// 
			// freeShapeButtonRight
			// 
			this.freeShapeButtonRight.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonRight.ActiveImage")));
			this.freeShapeButtonRight.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonRight.FitRegionToStateImage = true;
			this.freeShapeButtonRight.HoverImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonRight.HoverImage")));
			this.freeShapeButtonRight.Location = new System.Drawing.Point(180, 59);
			this.freeShapeButtonRight.Name = "freeShapeButtonRight";
			this.freeShapeButtonRight.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonRight.NormalImage")));
			this.freeShapeButtonRight.Size = new System.Drawing.Size(43, 50);
			this.freeShapeButtonRight.TabIndex = 19;
			this.freeShapeButtonRight.Tag = "Right";
			this.freeShapeButtonRight.ZyxCode = 349071015;
			this.freeShapeButtonRight.ZyxData = 632707223507426080;
			// 
			// freeShapeButtonLeft
			// 
			this.freeShapeButtonLeft.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonLeft.ActiveImage")));
			this.freeShapeButtonLeft.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonLeft.FitRegionToStateImage = true;
			this.freeShapeButtonLeft.HoverImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonLeft.HoverImage")));
			this.freeShapeButtonLeft.Location = new System.Drawing.Point(92, 59);
			this.freeShapeButtonLeft.Name = "freeShapeButtonLeft";
			this.freeShapeButtonLeft.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonLeft.NormalImage")));
			this.freeShapeButtonLeft.Size = new System.Drawing.Size(47, 50);
			this.freeShapeButtonLeft.TabIndex = 18;
			this.freeShapeButtonLeft.Tag = "Left";
			this.freeShapeButtonLeft.ZyxCode = 1457911017;
			this.freeShapeButtonLeft.ZyxData = 632707223507526224;
			// 
			// freeShapeButtonDown
			// 
			this.freeShapeButtonDown.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonDown.ActiveImage")));
			this.freeShapeButtonDown.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonDown.FitRegionToStateImage = true;
			this.freeShapeButtonDown.HoverImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonDown.HoverImage")));
			this.freeShapeButtonDown.Location = new System.Drawing.Point(132, 107);
			this.freeShapeButtonDown.Name = "freeShapeButtonDown";
			this.freeShapeButtonDown.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonDown.NormalImage")));
			this.freeShapeButtonDown.Size = new System.Drawing.Size(50, 43);
			this.freeShapeButtonDown.TabIndex = 17;
			this.freeShapeButtonDown.Tag = "Down";
			this.freeShapeButtonDown.ZyxCode = 1755963002;
			this.freeShapeButtonDown.ZyxData = 632707223507626368;
			// 
			// freeShapeButtonUp
			// 
			this.freeShapeButtonUp.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonUp.ActiveImage")));
			this.freeShapeButtonUp.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonUp.FitRegionToStateImage = true;
			this.freeShapeButtonUp.HoverImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonUp.HoverImage")));
			this.freeShapeButtonUp.Location = new System.Drawing.Point(132, 19);
			this.freeShapeButtonUp.Name = "freeShapeButtonUp";
			this.freeShapeButtonUp.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonUp.NormalImage")));
			this.freeShapeButtonUp.Size = new System.Drawing.Size(50, 46);
			this.freeShapeButtonUp.TabIndex = 16;
			this.freeShapeButtonUp.Tag = "Up";
			this.freeShapeButtonUp.ZyxCode = 65967637;
			this.freeShapeButtonUp.ZyxData = 632707223507726512;
			// 
			// freeShapeButtonCenter
			// 
			this.freeShapeButtonCenter.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCenter.ActiveImage")));
			this.freeShapeButtonCenter.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonCenter.FitRegionToStateImage = true;
			this.freeShapeButtonCenter.HoverImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCenter.HoverImage")));
			this.freeShapeButtonCenter.Location = new System.Drawing.Point(140, 67);
			this.freeShapeButtonCenter.Name = "freeShapeButtonCenter";
			this.freeShapeButtonCenter.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCenter.NormalImage")));
			this.freeShapeButtonCenter.Size = new System.Drawing.Size(37, 36);
			this.freeShapeButtonCenter.TabIndex = 15;
			this.freeShapeButtonCenter.Tag = "Center";
			this.freeShapeButtonCenter.ZyxCode = 392925704;
			this.freeShapeButtonCenter.ZyxData = 632707223507826656;
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(314, 169);
			this.Controls.Add(this.freeShapeButtonRight);
			this.Controls.Add(this.freeShapeButtonLeft);
			this.Controls.Add(this.freeShapeButtonDown);
			this.Controls.Add(this.freeShapeButtonUp);
			this.Controls.Add(this.freeShapeButtonCenter);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "Form1";
			this.Text = "FreeShapeButton Sample2";
			this.ResumeLayout(false);
		}
                #endregion

                /// <summary>
                /// Windows Forms needs a single-threaded apartment on the UI thread.
                /// </summary>
                [STAThread]
                static void Main() 
                {
                        Application.Run(new Form1());
                }
        }
}
