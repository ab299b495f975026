using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

namespace JuliaSet {
    partial class frmMain: Form {
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Anchored on all sides with StretchImage, so after a resize the last bitmap is scaled
        /// until the next draw sizes a new one.
        /// </summary>
        private PictureBox pbxCanvas;
        private GroupBox gbxBasicSettings;
        private Label lblEvalMethod;
        private GroupBox gbxAdvancedSettings;
        private Button btnDraw;
        private ProgressBar pbDrawingProgress;
        private Label lblDrawingProgress;
        private Label label1;
        private GroupBox gbxStartingPoint;
        private TextBox tbxStartX;
        private Label lblStartingPointY;
        private Label lblStartingPointX;
        private TextBox tbxStartY;
        private GroupBox groupBox1;
        private TextBox tbxBottom;
        private TextBox tbxTop;
        private TextBox tbxRight;
        private TextBox tbxLeft;
        private Label lblBottom;
        private Label lblTop;
        private Label lblRight;
        private Label lblLeft;
        private Label lblViewBounds;
        private Label lblPalette;
        private ComboBox cbxPalette;
        private ComboBox cbxEvaluationMethod;
        private Label lblMaxIterations;
        /// <summary>
        /// The "1000" default is set only here. Convert.ToInt32 parses it on each draw.
        /// </summary>
        private TextBox tbxMaxIterations;
        private PictureBox pictureBox1;
        private PictureBox pictureBox2;
        private Label label2;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The constructor runs after this method and replaces the combo-box items and texts set
        /// here.
        /// </summary>
        private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMain));
            this.pbxCanvas = new System.Windows.Forms.PictureBox();
            this.gbxBasicSettings = new System.Windows.Forms.GroupBox();
            this.lblPalette = new System.Windows.Forms.Label();
            this.lblEvalMethod = new System.Windows.Forms.Label();
            this.cbxPalette = new System.Windows.Forms.ComboBox();
            this.cbxEvaluationMethod = new System.Windows.Forms.ComboBox();
            this.gbxAdvancedSettings = new System.Windows.Forms.GroupBox();
            this.tbxMaxIterations = new System.Windows.Forms.TextBox();
            this.lblMaxIterations = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.tbxBottom = new System.Windows.Forms.TextBox();
            this.tbxTop = new System.Windows.Forms.TextBox();
            this.tbxRight = new System.Windows.Forms.TextBox();
            this.tbxLeft = new System.Windows.Forms.TextBox();
            this.lblBottom = new System.Windows.Forms.Label();
            this.lblTop = new System.Windows.Forms.Label();
            this.lblRight = new System.Windows.Forms.Label();
            this.lblLeft = new System.Windows.Forms.Label();
            this.gbxStartingPoint = new System.Windows.Forms.GroupBox();
            this.tbxStartY = new System.Windows.Forms.TextBox();
            this.tbxStartX = new System.Windows.Forms.TextBox();
            this.lblStartingPointY = new System.Windows.Forms.Label();
            this.lblStartingPointX = new System.Windows.Forms.Label();
            this.lblViewBounds = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.btnDraw = new System.Windows.Forms.Button();
            this.pbDrawingProgress = new System.Windows.Forms.ProgressBar();
            this.lblDrawingProgress = new System.Windows.Forms.Label();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.pictureBox2 = new System.Windows.Forms.PictureBox();
            this.label2 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.pbxCanvas)).BeginInit();
            this.gbxBasicSettings.SuspendLayout();
            this.gbxAdvancedSettings.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.gbxStartingPoint.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).BeginInit();
            this.SuspendLayout();
            // 
            // pbxCanvas
            // 
            this.pbxCanvas.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pbxCanvas.Location = new System.Drawing.Point(11, 54);
            this.pbxCanvas.Name = "pbxCanvas";
            this.pbxCanvas.Size = new System.Drawing.Size(335, 317);
            this.pbxCanvas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pbxCanvas.TabIndex = 0;
            this.pbxCanvas.TabStop = false;
            // 
            // gbxBasicSettings
            //
            this.gbxBasicSettings.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.gbxBasicSettings.Controls.Add(this.lblPalette);
            this.gbxBasicSettings.Controls.Add(this.lblEvalMethod);
            this.gbxBasicSettings.Controls.Add(this.cbxPalette);
            this.gbxBasicSettings.Controls.Add(this.cbxEvaluationMethod);
            this.gbxBasicSettings.Location = new System.Drawing.Point(358, 54);
            this.gbxBasicSettings.Name = "gbxBasicSettings";
            this.gbxBasicSettings.Size = new System.Drawing.Size(221, 77);
            this.gbxBasicSettings.TabIndex = 1;
            this.gbxBasicSettings.TabStop = false;
            this.gbxBasicSettings.Text = "Basic Settings";
            // 
            // lblPalette
            // 
            this.lblPalette.AutoSize = true;
            this.lblPalette.Location = new System.Drawing.Point(6, 52);
            this.lblPalette.Name = "lblPalette";
            this.lblPalette.Size = new System.Drawing.Size(43, 13);
            this.lblPalette.TabIndex = 2;
            this.lblPalette.Text = "Palette:";
            // 
            // lblEvalMethod
            // 
            this.lblEvalMethod.AutoSize = true;
            this.lblEvalMethod.Location = new System.Drawing.Point(4, 22);
            this.lblEvalMethod.Name = "lblEvalMethod";
            this.lblEvalMethod.Size = new System.Drawing.Size(80, 13);
            this.lblEvalMethod.TabIndex = 1;
            this.lblEvalMethod.Text = "Evaluate using:";
            // 
            // cbxPalette
            //
            this.cbxPalette.FormattingEnabled = true;
            this.cbxPalette.Items.AddRange(new object[] {
            cbxItem_PaletteBlueYellow,
            cbxItem_PaletteBlackWhite,
            cbxItem_PalettePurpleBlack,
            cbxItem_PaletteGreenYellow});
            this.cbxPalette.Location = new System.Drawing.Point(90, 49);
            this.cbxPalette.Name = "cbxPalette";
            this.cbxPalette.Size = new System.Drawing.Size(122, 21);
            this.cbxPalette.TabIndex = 0;
            this.cbxPalette.Text = cbxItem_PaletteBlueYellow;
            //
            // cbxEvaluationMethod
            //
            this.cbxEvaluationMethod.FormattingEnabled = true;
            this.cbxEvaluationMethod.Items.AddRange(new object[] {
            "Double (faster)",
            cbxItem_Complex});
            this.cbxEvaluationMethod.Location = new System.Drawing.Point(90, 19);
            this.cbxEvaluationMethod.Name = "cbxEvaluationMethod";
            this.cbxEvaluationMethod.Size = new System.Drawing.Size(122, 21);
            this.cbxEvaluationMethod.TabIndex = 0;
            this.cbxEvaluationMethod.Text = cbxItem_Complex;
            // 
            // gbxAdvancedSettings
            // 
            this.gbxAdvancedSettings.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.gbxAdvancedSettings.Controls.Add(this.tbxMaxIterations);
            this.gbxAdvancedSettings.Controls.Add(this.lblMaxIterations);
            this.gbxAdvancedSettings.Controls.Add(this.groupBox1);
            this.gbxAdvancedSettings.Controls.Add(this.gbxStartingPoint);
            this.gbxAdvancedSettings.Controls.Add(this.lblViewBounds);
            this.gbxAdvancedSettings.Controls.Add(this.label1);
            this.gbxAdvancedSettings.Location = new System.Drawing.Point(358, 137);
            this.gbxAdvancedSettings.Name = "gbxAdvancedSettings";
            this.gbxAdvancedSettings.Size = new System.Drawing.Size(221, 234);
            this.gbxAdvancedSettings.TabIndex = 2;
            this.gbxAdvancedSettings.TabStop = false;
            this.gbxAdvancedSettings.Text = "Advanced Settings";
            //
            // tbxMaxIterations
            //
            this.tbxMaxIterations.Location = new System.Drawing.Point(145, 23);
            this.tbxMaxIterations.Name = "tbxMaxIterations";
            this.tbxMaxIterations.Size = new System.Drawing.Size(67, 20);
            this.tbxMaxIterations.TabIndex = 6;
            this.tbxMaxIterations.Text = "1000";
            this.tbxMaxIterations.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            //
            // lblMaxIterations
            //
            this.lblMaxIterations.AutoSize = true;
            this.lblMaxIterations.Location = new System.Drawing.Point(4, 26);
            this.lblMaxIterations.Name = "lblMaxIterations";
            this.lblMaxIterations.Size = new System.Drawing.Size(79, 13);
            this.lblMaxIterations.TabIndex = 4;
            this.lblMaxIterations.Text = "Max. Iterations:";
            //
            // groupBox1
            //
            this.groupBox1.Controls.Add(this.tbxBottom);
            this.groupBox1.Controls.Add(this.tbxTop);
            this.groupBox1.Controls.Add(this.tbxRight);
            this.groupBox1.Controls.Add(this.tbxLeft);
            this.groupBox1.Controls.Add(this.lblBottom);
            this.groupBox1.Controls.Add(this.lblTop);
            this.groupBox1.Controls.Add(this.lblRight);
            this.groupBox1.Controls.Add(this.lblLeft);
            this.groupBox1.Location = new System.Drawing.Point(90, 118);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(122, 107);
            this.groupBox1.TabIndex = 3;
            this.groupBox1.TabStop = false;
            //
            // tbxBottom
            //
            this.tbxBottom.Location = new System.Drawing.Point(55, 82);
            this.tbxBottom.Name = "tbxBottom";
            this.tbxBottom.Size = new System.Drawing.Size(61, 20);
            this.tbxBottom.TabIndex = 6;
            this.tbxBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            //
            // tbxTop
            //
            this.tbxTop.Location = new System.Drawing.Point(55, 59);
            this.tbxTop.Name = "tbxTop";
            this.tbxTop.Size = new System.Drawing.Size(61, 20);
            this.tbxTop.TabIndex = 5;
            this.tbxTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            //
            // tbxRight
            //
            this.tbxRight.Location = new System.Drawing.Point(55, 36);
            this.tbxRight.Name = "tbxRight";
            this.tbxRight.Size = new System.Drawing.Size(61, 20);
            this.tbxRight.TabIndex = 4;
            this.tbxRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            //
            // tbxLeft
            //
            this.tbxLeft.Location = new System.Drawing.Point(55, 13);
            this.tbxLeft.Name = "tbxLeft";
            this.tbxLeft.Size = new System.Drawing.Size(61, 20);
            this.tbxLeft.TabIndex = 3;
            this.tbxLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            //
            // lblBottom
            //
            this.lblBottom.AutoSize = true;
            this.lblBottom.Location = new System.Drawing.Point(6, 85);
            this.lblBottom.Name = "lblBottom";
            this.lblBottom.Size = new System.Drawing.Size(43, 13);
            this.lblBottom.TabIndex = 0;
            this.lblBottom.Text = "Bottom:";
            //
            // lblTop
            //
            this.lblTop.AutoSize = true;
            this.lblTop.Location = new System.Drawing.Point(6, 62);
            this.lblTop.Name = "lblTop";
            this.lblTop.Size = new System.Drawing.Size(29, 13);
            this.lblTop.TabIndex = 0;
            this.lblTop.Text = "Top:";
            //
            // lblRight
            //
            this.lblRight.AutoSize = true;
            this.lblRight.Location = new System.Drawing.Point(6, 39);
            this.lblRight.Name = "lblRight";
            this.lblRight.Size = new System.Drawing.Size(35, 13);
            this.lblRight.TabIndex = 0;
            this.lblRight.Text = "Right:";
            //
            // lblLeft
            //
            this.lblLeft.AutoSize = true;
            this.lblLeft.Location = new System.Drawing.Point(6, 16);
            this.lblLeft.Name = "lblLeft";
            this.lblLeft.Size = new System.Drawing.Size(28, 13);
            this.lblLeft.TabIndex = 0;
            this.lblLeft.Text = "Left:";
            //
            // gbxStartingPoint
            //
            this.gbxStartingPoint.Controls.Add(this.tbxStartY);
            this.gbxStartingPoint.Controls.Add(this.tbxStartX);
            this.gbxStartingPoint.Controls.Add(this.lblStartingPointY);
            this.gbxStartingPoint.Controls.Add(this.lblStartingPointX);
            this.gbxStartingPoint.Location = new System.Drawing.Point(90, 49);
            this.gbxStartingPoint.Name = "gbxStartingPoint";
            this.gbxStartingPoint.Size = new System.Drawing.Size(122, 63);
            this.gbxStartingPoint.TabIndex = 3;
            this.gbxStartingPoint.TabStop = false;
            // 
            // tbxStartY
            // 
            this.tbxStartY.Location = new System.Drawing.Point(55, 37);
            this.tbxStartY.Name = "tbxStartY";
            this.tbxStartY.Size = new System.Drawing.Size(61, 20);
            this.tbxStartY.TabIndex = 2;
            this.tbxStartY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            //
            // tbxStartX
            //
            this.tbxStartX.Location = new System.Drawing.Point(55, 13);
            this.tbxStartX.Name = "tbxStartX";
            this.tbxStartX.Size = new System.Drawing.Size(61, 20);
            this.tbxStartX.TabIndex = 1;
            this.tbxStartX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            //
            // lblStartingPointY
            //
            this.lblStartingPointY.AutoSize = true;
            this.lblStartingPointY.Location = new System.Drawing.Point(6, 40);
            this.lblStartingPointY.Name = "lblStartingPointY";
            this.lblStartingPointY.Size = new System.Drawing.Size(17, 13);
            this.lblStartingPointY.TabIndex = 0;
            this.lblStartingPointY.Text = "Y:";
            //
            // lblStartingPointX
            //
            this.lblStartingPointX.AutoSize = true;
            this.lblStartingPointX.Location = new System.Drawing.Point(6, 16);
            this.lblStartingPointX.Name = "lblStartingPointX";
            this.lblStartingPointX.Size = new System.Drawing.Size(17, 13);
            this.lblStartingPointX.TabIndex = 0;
            this.lblStartingPointX.Text = "X:";
            // 
            // lblViewBounds
            // 
            this.lblViewBounds.AutoSize = true;
            this.lblViewBounds.Location = new System.Drawing.Point(6, 169);
            this.lblViewBounds.Name = "lblViewBounds";
            this.lblViewBounds.Size = new System.Drawing.Size(72, 13);
            this.lblViewBounds.TabIndex = 2;
            this.lblViewBounds.Text = "View Bounds:";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 79);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(72, 13);
            this.label1.TabIndex = 2;
            this.label1.Text = "Starting point:";
            // 
            // btnDraw
            // 
            this.btnDraw.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnDraw.Location = new System.Drawing.Point(425, 389);
            this.btnDraw.Name = "btnDraw";
            this.btnDraw.Size = new System.Drawing.Size(154, 23);
            this.btnDraw.TabIndex = 3;
            this.btnDraw.Text = "Draw";
            this.btnDraw.UseVisualStyleBackColor = true;
            this.btnDraw.Click += new System.EventHandler(this.btnDraw_Click);
            // 
            // pbDrawingProgress
            // 
            this.pbDrawingProgress.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pbDrawingProgress.Location = new System.Drawing.Point(68, 389);
            this.pbDrawingProgress.Name = "pbDrawingProgress";
            this.pbDrawingProgress.Size = new System.Drawing.Size(276, 23);
            this.pbDrawingProgress.Step = 1;
            this.pbDrawingProgress.TabIndex = 4;
            // 
            // lblDrawingProgress
            //
            this.lblDrawingProgress.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblDrawingProgress.AutoSize = true;
            this.lblDrawingProgress.Location = new System.Drawing.Point(11, 394);
            this.lblDrawingProgress.Name = "lblDrawingProgress";
            this.lblDrawingProgress.Size = new System.Drawing.Size(51, 13);
            this.lblDrawingProgress.TabIndex = 5;
            this.lblDrawingProgress.Text = "Progress:";
            //
            // pictureBox1
            //
            this.pictureBox1.BackColor = System.Drawing.SystemColors.Info;
            this.pictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pictureBox1.Dock = System.Windows.Forms.DockStyle.Top;
            this.pictureBox1.Location = new System.Drawing.Point(0, 0);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(592, 53);
            this.pictureBox1.TabIndex = 11;
            this.pictureBox1.TabStop = false;
            //
            // pictureBox2
            //
            this.pictureBox2.BackColor = System.Drawing.SystemColors.Info;
            this.pictureBox2.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox2.Image")));
            this.pictureBox2.Location = new System.Drawing.Point(5, 9);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(24, 24);
            this.pictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.pictureBox2.TabIndex = 18;
            this.pictureBox2.TabStop = false;
            //
            // label2
            //
            this.label2.BackColor = System.Drawing.SystemColors.Info;
            this.label2.Location = new System.Drawing.Point(35, 9);
            this.label2.Name = "label2";
            this.label2.Padding = new System.Windows.Forms.Padding(0, 3, 0, 0);
            this.label2.Size = new System.Drawing.Size(522, 34);
            this.label2.TabIndex = 17;
            this.label2.Text = "This sample application is used in the \"Searching for Performance Bottlenecks\" MivaLor" +
                " tutorial.\r\nThe application performs some mathematical calculations and buil" +
                "ds a fractal.";
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(592, 429);
            this.Controls.Add(this.pictureBox2);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.lblDrawingProgress);
            this.Controls.Add(this.pbDrawingProgress);
            this.Controls.Add(this.btnDraw);
            this.Controls.Add(this.gbxAdvancedSettings);
            this.Controls.Add(this.gbxBasicSettings);
            this.Controls.Add(this.pbxCanvas);
            this.MinimumSize = new System.Drawing.Size(370, 395);
            this.Name = "frmMain";
            this.Text = "Julia Set";
            ((System.ComponentModel.ISupportInitialize)(this.pbxCanvas)).EndInit();
            this.gbxBasicSettings.ResumeLayout(false);
            this.gbxBasicSettings.PerformLayout();
            this.gbxAdvancedSettings.ResumeLayout(false);
            this.gbxAdvancedSettings.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.gbxStartingPoint.ResumeLayout(false);
            this.gbxStartingPoint.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
