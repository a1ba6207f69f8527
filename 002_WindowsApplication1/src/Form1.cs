/*
 * Shows the divisors of a positive whole number typed into the text box. The button handler parses
 * the input, and getDivisorCount fills the details panel's list and returns the divisor count from
 * the prime factorization. The label then reports that count or that the number is prime. The form
 * stays open only when its command-line arguments spell the expected phrase, and its height
 * follows the details panel as that panel folds and unfolds.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System.Linq;

namespace WindowsApplication1 {
    
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class Form1 : Form {
        
        [System.Diagnostics.DebuggerNonUserCode()]
        public Form1() {
            this.Load += new EventHandler(Form1_Load);
            this.Paint += new PaintEventHandler(Form1_Paint);
            InitializeComponent();
        }
        
        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        override protected void Dispose(bool disposing) {
            try {
                if (disposing && components != null) {
                    components.Dispose();
                }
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
            this.Button1 = new System.Windows.Forms.Button();
            this.TextBox1 = new System.Windows.Forms.TextBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.Details1 = new details();
            this.Button1.Click += new System.EventHandler(this.Button1_Click);
            this.Details1.Resize += new System.EventHandler(this.Details1_Resize);
            this.SuspendLayout();
            // 
            // Button1
            // 
            this.Button1.Location = new System.Drawing.Point(118, 10);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(117, 23);
            this.Button1.TabIndex = 1;
            this.Button1.Text = "Test Number";
            this.Button1.UseVisualStyleBackColor = true;
            // 
            // TextBox1
            // 
            this.TextBox1.Location = new System.Drawing.Point(12, 12);
            this.TextBox1.Name = "TextBox1";
            this.TextBox1.Size = new System.Drawing.Size(100, 20);
            this.TextBox1.TabIndex = 2;
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.BackColor = System.Drawing.Color.Transparent;
            this.Label1.Location = new System.Drawing.Point(12, 57);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(0, 13);
            this.Label1.TabIndex = 3;
            // 
            // Details1
            // 
            this.Details1.Location = new System.Drawing.Point(0, 83);
            this.Details1.Name = "Details1";
            this.Details1.Size = new System.Drawing.Size(250, 255);
            this.Details1.TabIndex = 4;
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(248, 306);
            this.Controls.Add(this.Details1);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.TextBox1);
            this.Controls.Add(this.Button1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Divisors";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        internal Button Button1;
        internal TextBox TextBox1;
        internal Label Label1;
        internal details Details1;
        /// <summary>
        /// Returns how many divisors x has and, as a side effect, lists every divisor in
        /// Details1.ListBox1. The list tests each n from 1 to x, so it must be built before the
        /// loop below divides x down.
        /// </summary>
        private int getDivisorCount(int x) {
            var divisors = new List<int>(Enumerable.Range(1, x).Where(n => (x % n) == 0).ToArray());
            var primeFactors = new Dictionary<int, int>();
            int testdiv = 2;
            // Trial division: each factor found divides x, and testdiv only advances when it stops
            // dividing. For 12, the factors are 2, 2, then testdiv reaches the remaining 3, giving
            // {2:2, 3:1}. For 1, testdiv 2 already exceeds x, so primeFactors stays empty and the
            // count is 1.
            while (true) {
                if ((x % testdiv) == 0) {
                    if (primeFactors.ContainsKey(testdiv)) {
                        primeFactors[testdiv]++;
                    } else {
                        primeFactors.Add(testdiv, 1);
                    }
                    x /= testdiv;
                } else {
                    testdiv += 1;
                }
                // Once testdiv reaches the remaining cofactor, that value is the last prime
                // factor: for 4, x becomes 2 while testdiv is 2, so the exponent of 2 rises to 2
                // and the loop ends.
                if (testdiv == x) {
                    if (!primeFactors.ContainsKey(testdiv)) {
                        primeFactors.Add(testdiv, 1);
                    } else {
                        primeFactors[testdiv]++;
                    }
                    break;
                } else if (testdiv > x) {
                    break;
                }
            }
            divisors.Sort();
            Details1.ListBox1.Items.Clear();
            Details1.ListBox1.Items.AddRange(Array.ConvertAll(divisors.ToArray(), n => n.ToString()));
            // A prime with exponent e gives e + 1 choices, so 12 = 2^2 * 3 gives 3 * 2 = 6.
            int dCount = 1;
            foreach (var factor in primeFactors) {
                dCount *= factor.Value + 1;
            }
            return dCount;
        }
        private void Button1_Click(object sender, EventArgs e) {
            int num = 0;
            // Text that is not an int, or a value of zero or less, is ignored and the label keeps
            // its old text.
            if (int.TryParse(TextBox1.Text, out num) && num > 0) {
                int divCount = getDivisorCount(num);
                // Exactly two divisors means a prime; 1 has a single divisor and is reported as "1
                // has 1 divisors".
                Label1.Text = (divCount != 2 ? string.Format("{0} has {1} divisors", num, divCount) : string.Format("{0} is a Prime Number", num));
            }
        }
        private void Form1_Paint(object sender, PaintEventArgs e) {
            for (int col = 0; col <= this.Width; col += 25) {
                e.Graphics.DrawLine(Pens.LightGray, col, 0, col, this.Height);
            }
            for (int row = 0; row <= this.Height; row += 25) {
                e.Graphics.DrawLine(Pens.LightGray, 0, row, this.Width, row);
            }
        }
        private void Form1_Load(object sender, EventArgs e) {
            var args = Environment.GetCommandLineArgs().Skip(1).ToArray();
            // The process exits unless the arguments after the program path, joined with single
            // spaces, equal this phrase.
            if (args.Length == 0 || string.Join(" ", args) != "Maths Revision V1.0") {
                Environment.Exit(0);
            }
            // Starts the panel folded; the height change raises Resize, which shrinks the form to
            // fit.
            Details1.Height = 15;
        }
        private void Details1_Resize(object sender, EventArgs e) {
            // Sizes the form to the caption bar plus the panel's bottom edge plus a 6-pixel
            // margin.
            this.Height = SystemInformation.CaptionHeight + Details1.Bottom + 6;
        }
    }
}
