namespace BrainStormer
{
    partial class dgmNode
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.rtbCaption = new System.Windows.Forms.RichTextBox();
            this.btnSubTree = new System.Windows.Forms.Button();
            this.btnNote = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // rtbCaption
            // 
            this.rtbCaption.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.rtbCaption.HideSelection = false;
            this.rtbCaption.Location = new System.Drawing.Point(3, 3);
            this.rtbCaption.Name = "rtbCaption";
            this.rtbCaption.ReadOnly = true;
            this.rtbCaption.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None;
            this.rtbCaption.Size = new System.Drawing.Size(76, 16);
            this.rtbCaption.TabIndex = 4;
            this.rtbCaption.Text = "";
            this.rtbCaption.SelectionChanged += new System.EventHandler(this.rtbCaption_SelectionChanged);
            this.rtbCaption.MouseClick += new System.Windows.Forms.MouseEventHandler(this.rtbCaption_MouseClick);
            this.rtbCaption.TextChanged += new System.EventHandler(this.rtbCaption_TextChanged);
            this.rtbCaption.DoubleClick += new System.EventHandler(this.rtbCaption_DoubleClick);
            this.rtbCaption.Enter += new System.EventHandler(this.rtbCaption_Enter);
            this.rtbCaption.KeyDown += new System.Windows.Forms.KeyEventHandler(this.rtbCaption_KeyDown);
            this.rtbCaption.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.rtbCaption_KeyPress);
            this.rtbCaption.MouseDown += new System.Windows.Forms.MouseEventHandler(this.rtbCaption_MouseDown);
            this.rtbCaption.MouseEnter += new System.EventHandler(this.rtbCaption_MouseEnter);
            this.rtbCaption.MouseLeave += new System.EventHandler(this.rtbCaption_MouseLeave);
            this.rtbCaption.MouseMove += new System.Windows.Forms.MouseEventHandler(this.rtbCaption_MouseMove);
            this.rtbCaption.MouseUp += new System.Windows.Forms.MouseEventHandler(this.rtbCaption_MouseUp);
            // 
            // btnSubTree
            // 
            this.btnSubTree.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.btnSubTree.Enabled = false;
            this.btnSubTree.FlatAppearance.BorderSize = 0;
            this.btnSubTree.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(128)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.btnSubTree.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSubTree.Image = global::BrainStormer.Properties.Resources.ShowChildren;
            this.btnSubTree.Location = new System.Drawing.Point(130, 20);
            this.btnSubTree.Name = "btnSubTree";
            this.btnSubTree.Size = new System.Drawing.Size(20, 20);
            this.btnSubTree.TabIndex = 3;
            this.btnSubTree.UseVisualStyleBackColor = true;
            this.btnSubTree.Visible = false;
            this.btnSubTree.Click += new System.EventHandler(this.btnSubTree_Click);
            // 
            // btnNote
            // 
            this.btnNote.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnNote.Enabled = false;
            this.btnNote.FlatAppearance.BorderSize = 0;
            this.btnNote.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(128)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.btnNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnNote.Image = global::BrainStormer.Properties.Resources.ShowNote;
            this.btnNote.Location = new System.Drawing.Point(130, 0);
            this.btnNote.Margin = new System.Windows.Forms.Padding(0);
            this.btnNote.Name = "btnNote";
            this.btnNote.Size = new System.Drawing.Size(20, 20);
            this.btnNote.TabIndex = 2;
            this.btnNote.UseVisualStyleBackColor = true;
            this.btnNote.Visible = false;
            this.btnNote.Click += new System.EventHandler(this.btnNote_Click);
            // 
            // dgmNode
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.Transparent;
            this.Controls.Add(this.rtbCaption);
            this.Controls.Add(this.btnSubTree);
            this.Controls.Add(this.btnNote);
            this.Name = "dgmNode";
            this.Size = new System.Drawing.Size(150, 94);
            this.ResumeLayout(false);

        }

        #endregion
        private System.Windows.Forms.Button btnNote;
        private System.Windows.Forms.Button btnSubTree;
        private System.Windows.Forms.RichTextBox rtbCaption;
    }
}
