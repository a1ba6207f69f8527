/*
 * Folding panel that holds the divisor list. Clicking the small circle near its top-left toggles
 * its height between 255 (open) and 15 (folded) and swaps the arrow drawn inside the circle. The
 * height change raises Resize, which the owning form uses to resize itself. Painting draws an
 * etched top rule, the arrow and circle, and a 25-pixel grid shifted to line up with the form's
 * grid.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace WindowsApplication1 {
    
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class details : UserControl {
        
        [System.Diagnostics.DebuggerNonUserCode()]
        public details() {
            this.MouseDown += new MouseEventHandler(details_MouseDown);
            this.Paint += new PaintEventHandler(details_Paint);
            InitializeComponent();
            // The circle around the glyph at (24, -2); Wingdings arrows for folded and unfolded.
            btn = new Rectangle(24, 0, 14, 14);
            btnText = new string[] { "\u00E2", "\u00E1" };
        }
        
        // UserControl overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        override protected void Dispose(bool disposing) {
            try {
                if (disposing && components != null)
                    components.Dispose();
            } finally {
                base.Dispose(disposing);
            }
        }
        
        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
            this.ListBox1 = new System.Windows.Forms.ListBox();
            this.SuspendLayout();
            // 
            // ListBox1
            // 
            this.ListBox1.FormattingEnabled = true;
            this.ListBox1.Location = new System.Drawing.Point(17, 24);
            this.ListBox1.Name = "ListBox1";
            this.ListBox1.Size = new System.Drawing.Size(120, 225);
            this.ListBox1.TabIndex = 0;
            // 
            // details
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ListBox1);
            this.Name = "details";
            this.Size = new System.Drawing.Size(250, 255);
            this.ResumeLayout(false);
        }
        private Rectangle btn;
        private string[] btnText;
        /// <summary>
        /// Count of clicks on the circle. Its parity picks both the arrow and the height, starting
        /// at 0 with the panel folded.
        /// </summary>
        private int btnIndex;
        internal ListBox ListBox1;
        private void details_MouseDown(object sender, MouseEventArgs e) {
            // Clicks outside the circle's bounding rectangle are ignored.
            if (btn.Contains(e.Location)) {
                btnIndex += 1;
                this.Invalidate();
                if (btnIndex % 2 == 1) {
                    this.Height = 255;
                } else {
                    this.Height = 15;
                }
            }
        }
        private void details_Paint(object sender, PaintEventArgs e) {
            ControlPaint.DrawBorder3D(e.Graphics, new Rectangle(0, 4, this.Width, this.Height), Border3DStyle.Etched, Border3DSide.Top);
            using (Font glyphFont = new Font("WingDings", 10, FontStyle.Regular)) {
                e.Graphics.DrawString(btnText[btnIndex % 2], glyphFont, Brushes.Black, 24, -2);
            }
            e.Graphics.DrawEllipse(Pens.Black, btn);
            for (int col = 0; col <= this.Width; col += 25) {
                e.Graphics.DrawLine(Pens.LightGray, col, 0, col, this.Height);
            }
            // Rows start at 25 - Top % 25 so they fall on the parent's 25-pixel grid: with Top 83,
            // the first row is at 17, which is form y 100.
            for (int row = 25 - (this.Top % 25); row <= this.Height; row += 25) {
                e.Graphics.DrawLine(Pens.LightGray, 0, row, this.Width, row);
            }
        }
    }
}
