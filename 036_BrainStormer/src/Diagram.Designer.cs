using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace BrainStormer
{
    public partial class Diagram
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private IContainer components;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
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
            this.SuspendLayout();
            // 
            // Diagram
            // 
            this.AllowDrop = true;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoScroll = true;
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Name = "Diagram";
            this.Size = new System.Drawing.Size(148, 148);
            this.Scroll += new System.Windows.Forms.ScrollEventHandler(this.Diagram_Scroll);
            this.DragDrop += new System.Windows.Forms.DragEventHandler(this.Diagram_DragDrop);
            this.DragEnter += new System.Windows.Forms.DragEventHandler(this.Diagram_DragEnter);
            this.MouseLeave += new EventHandler(Diagram_MouseLeave);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
