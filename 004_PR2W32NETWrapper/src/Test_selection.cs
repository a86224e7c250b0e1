/*
 * A small menu form that lets the user pick one of three test screens and hands each one the same
 * Pr2_Class device object. Next opens the chosen form without blocking, then closes this one. Back
 * only closes it.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;

namespace PR2W32_NETWrapper
{
    public class Test_selection : Form
    {
        private GroupBox groupBox1;
        private RadioButton radioNortario;
        private Button btnBack;
        private Button btnNext;
        private RadioButton radioArabic;
        private RadioButton radioADF;
        /// <summary>
        /// Kept only to pass on to the chosen test form.
        /// </summary>
        Pr2_Class Pr2obj;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            groupBox1 = new GroupBox();
            radioArabic = new RadioButton();
            radioNortario = new RadioButton();
            btnBack = new Button();
            btnNext = new Button();
            radioADF = new RadioButton();
            groupBox1.SuspendLayout();
            SuspendLayout();
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(radioADF);
            groupBox1.Controls.Add(radioArabic);
            groupBox1.Controls.Add(radioNortario);
            groupBox1.Font = new Font("Microsoft Sans Serif", 14F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            groupBox1.Location = new Point(12, 12);
            groupBox1.Name = "groupBox1";
            groupBox1.Size = new Size(266, 167);
            groupBox1.TabIndex = 0;
            groupBox1.TabStop = false;
            groupBox1.Text = "Test selection";
            // 
            // radioArabic
            // 
            radioArabic.AutoSize = true;
            radioArabic.Location = new Point(22, 82);
            radioArabic.Name = "radioArabic";
            radioArabic.Size = new Size(82, 28);
            radioArabic.TabIndex = 1;
            radioArabic.Text = "Arabic";
            radioArabic.UseVisualStyleBackColor = true;
            // 
            // radioNortario
            // 
            radioNortario.AutoSize = true;
            radioNortario.Location = new Point(22, 48);
            radioNortario.Name = "radioNortario";
            radioNortario.Size = new Size(116, 28);
            radioNortario.TabIndex = 0;
            radioNortario.Text = "Nortario";
            radioNortario.UseVisualStyleBackColor = true;
            // 
            // btnBack
            // 
            btnBack.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            btnBack.Location = new Point(12, 208);
            btnBack.Name = "btnBack";
            btnBack.Size = new Size(66, 39);
            btnBack.TabIndex = 3;
            btnBack.Text = "Back";
            btnBack.UseVisualStyleBackColor = true;
            btnBack.Click += new EventHandler(btnBack_Click);
            // 
            // btnNext
            // 
            btnNext.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            btnNext.Location = new Point(211, 208);
            btnNext.Name = "btnNext";
            btnNext.Size = new Size(66, 39);
            btnNext.TabIndex = 4;
            btnNext.Text = "Next";
            btnNext.UseVisualStyleBackColor = true;
            btnNext.Click += new EventHandler(btnNext_Click);
            // 
            // radioADF
            // 
            radioADF.AutoSize = true;
            radioADF.Checked = true;
            radioADF.Location = new Point(22, 116);
            radioADF.Name = "radioADF";
            radioADF.Size = new Size(66, 28);
            radioADF.TabIndex = 2;
            radioADF.TabStop = true;
            radioADF.Text = "ADF";
            radioADF.UseVisualStyleBackColor = true;
            // 
            // Test_selection
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(289, 266);
            ControlBox = false;
            Controls.Add(btnNext);
            Controls.Add(btnBack);
            Controls.Add(groupBox1);
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "Test_selection";
            ShowIcon = false;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            TopMost = true;
            groupBox1.ResumeLayout(false);
            groupBox1.PerformLayout();
            ResumeLayout(false);
        }

        #endregion
        private System.ComponentModel.IContainer components = null;

        public Test_selection(Pr2_Class PR2API)
        {
            Pr2obj = PR2API;
            InitializeComponent();
        }

        private void btnBack_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// The radios share one group, so only one branch runs; ADF is preselected. Each branch
        /// shows the new form before closing this menu. If no radio is checked, nothing happens and
        /// the menu stays open.
        /// </summary>
        private void btnNext_Click(object sender, EventArgs e)
        {
            Form frmObj;
            Form frmObjA;
            Form frmObjADF;
           
            if (radioNortario.Checked == true)
            {
                frmObj = new Nortario(Pr2obj);
                frmObj.Show();
                Close();
            }
            if (radioArabic.Checked == true)
            {
                frmObjA = new Arabic(Pr2obj);
                frmObjA.Show();
                Close();
            }
            if (radioADF.Checked == true)
            {
                frmObjADF = new ADFTest1(Pr2obj);
                frmObjADF.Show();
                Close();                
            }
            
        }
    }
}
