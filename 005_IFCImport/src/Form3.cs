/*
 * Shows a borderless pop-up checklist of the IFC element types that the parent import form reports
 * as present, and sends the user's choices back to that form. SetDestination must be called before
 * the form loads, because Form3_Load queries the parent through myparentForm. SetLocation places
 * the form, since StartPosition is Manual. When the mouse leaves the list, RunSelection passes
 * each listed type and its checked state to the parent's SelectType, and the form hides instead of
 * closing, so it can be shown again.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace IFCImport
{
    public class Form3 : System.Windows.Forms.Form
    {

        protected ImportForm myparentForm;

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.CheckedListBox checkedListBox1;

        public Form3()
        {
            InitializeComponent();
        }

        public void SetLocation(System.Drawing.Point dove)
        {
            this.Left = dove.X;
            this.Top = dove.Y;
        }

        public void SetDestination(ImportForm myform)
        {
            myparentForm = myform;
        }



        private void Form3_Load(object sender, EventArgs e)
        {
            this.BackColor = Color.LightGray;
            if (myparentForm.IsPresent(ifcObj.ifcBeam))
            {
                checkedListBox1.Items.Add(ifcObj.ifcBeam);
            }
            if (myparentForm.IsPresent(ifcObj.ifcColumn))
            {
                checkedListBox1.Items.Add(ifcObj.ifcColumn);
            }
            if (myparentForm.IsPresent(ifcObj.ifcSlab))
            {
                checkedListBox1.Items.Add(ifcObj.ifcSlab);
            }
            if (myparentForm.IsPresent(ifcObj.ifcMember))
            {
                checkedListBox1.Items.Add(ifcObj.ifcMember);
            }
            // Both wall kinds share one ifcWall entry. A file with only IFCWALLSTANDARDCASE
            // elements still lists ifcWall, and the choice made for that entry reaches the parent
            // as ifcWall.
            if (myparentForm.IsPresent(ifcObj.ifcWall) || myparentForm.IsPresent(ifcObj.ifcWallStandardCase))
            {
                checkedListBox1.Items.Add(ifcObj.ifcWall);
            }
            for (int i = 0; i < this.checkedListBox1.Items.Count; i++)
            {
                this.checkedListBox1.SetItemChecked(i, true);

            }
            checkedListBox1.Top = 0;
            checkedListBox1.Left = 0;
            // The list gets one row more than its items: with three types it is four ItemHeight
            // rows tall. The borderless form is then sized to match the list exactly, and the
            // width stays at the designer's 92.
            checkedListBox1.Height = (checkedListBox1.Items.Count + 1) * checkedListBox1.ItemHeight;

            this.Height = checkedListBox1.Height;
            this.Width = checkedListBox1.Width;

        }

        private void RunSelection()
        {
            for (int i = 0; i < checkedListBox1.Items.Count; i++)
            {
                ifcObj tipoo = (ifcObj)this.checkedListBox1.Items[i];
                myparentForm.SelectType(tipoo, checkedListBox1.GetItemChecked(i));
            }
        }


        private void checkedListBox1_MouseLeave(object sender, EventArgs e)
        {
            RunSelection();
            this.Hide();

        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.checkedListBox1 = new System.Windows.Forms.CheckedListBox();
            this.SuspendLayout();
            // 
            // checkedListBox1
            // 
            this.checkedListBox1.BackColor = System.Drawing.Color.WhiteSmoke;
            this.checkedListBox1.CheckOnClick = true;
            this.checkedListBox1.FormattingEnabled = true;
            this.checkedListBox1.Location = new System.Drawing.Point(0, 0);
            this.checkedListBox1.Name = "checkedListBox1";
            this.checkedListBox1.Size = new System.Drawing.Size(92, 109);
            this.checkedListBox1.TabIndex = 0;
            this.checkedListBox1.MouseLeave += new System.EventHandler(this.checkedListBox1_MouseLeave);
            // 
            // Form3
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(284, 261);
            this.Controls.Add(this.checkedListBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Form3";
            this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            this.Text = "Form3";
            this.Load += new System.EventHandler(this.Form3_Load);
            this.ResumeLayout(false);

        }
    }
}
