namespace Test_ADF
{
    partial class Demo_MPS
    {
        /// <summary>
        /// Variabile di progettazione necessaria.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Pulire le risorse in uso.
        /// </summary>
        /// <param name="disposing">ha valore true se le risorse gestite devono essere eliminate, false in caso contrario.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Codice generato da Progettazione Windows Form

        /// <summary>
        /// Metodo necessario per il supporto della finestra di progettazione. Non modificare
        /// il contenuto del metodo con l'editor di codice.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Demo_MPS));
            this.bttScan_Badge = new System.Windows.Forms.Button();
            this.bttScan_specialDoc = new System.Windows.Forms.Button();
            this.bttScan_Documenti = new System.Windows.Forms.Button();
            this.chk_ADF = new System.Windows.Forms.CheckBox();
            this.statusStrip1 = new System.Windows.Forms.StatusStrip();
            this.toolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.TxtScanFolder = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.BttScanADF = new System.Windows.Forms.Button();
            this.bttApriCartella = new System.Windows.Forms.Button();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.label2 = new System.Windows.Forms.Label();
            this.statusStrip1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // bttScan_Badge
            // 
            this.bttScan_Badge.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("bttScan_Badge.BackgroundImage")));
            this.bttScan_Badge.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bttScan_Badge.Location = new System.Drawing.Point(380, 31);
            this.bttScan_Badge.Margin = new System.Windows.Forms.Padding(4);
            this.bttScan_Badge.Name = "bttScan_Badge";
            this.bttScan_Badge.Size = new System.Drawing.Size(100, 105);
            this.bttScan_Badge.TabIndex = 0;
            this.bttScan_Badge.Text = "Badge";
            this.bttScan_Badge.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.bttScan_Badge.UseVisualStyleBackColor = true;
            this.bttScan_Badge.Click += new System.EventHandler(this.bttScan_Badge_Click);
            // 
            // bttScan_specialDoc
            // 
            this.bttScan_specialDoc.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("bttScan_specialDoc.BackgroundImage")));
            this.bttScan_specialDoc.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bttScan_specialDoc.Location = new System.Drawing.Point(223, 32);
            this.bttScan_specialDoc.Margin = new System.Windows.Forms.Padding(4);
            this.bttScan_specialDoc.Name = "bttScan_specialDoc";
            this.bttScan_specialDoc.Size = new System.Drawing.Size(100, 105);
            this.bttScan_specialDoc.TabIndex = 1;
            this.bttScan_specialDoc.Text = "Documenti Plastificati";
            this.bttScan_specialDoc.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.bttScan_specialDoc.UseVisualStyleBackColor = true;
            this.bttScan_specialDoc.Click += new System.EventHandler(this.bttScan_specialDoc_Click);
            // 
            // bttScan_Documenti
            // 
            this.bttScan_Documenti.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("bttScan_Documenti.BackgroundImage")));
            this.bttScan_Documenti.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bttScan_Documenti.Location = new System.Drawing.Point(11, 32);
            this.bttScan_Documenti.Margin = new System.Windows.Forms.Padding(4);
            this.bttScan_Documenti.Name = "bttScan_Documenti";
            this.bttScan_Documenti.Size = new System.Drawing.Size(100, 105);
            this.bttScan_Documenti.TabIndex = 2;
            this.bttScan_Documenti.Text = "Pagina Singola";
            this.bttScan_Documenti.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.bttScan_Documenti.UseVisualStyleBackColor = true;
            this.bttScan_Documenti.Click += new System.EventHandler(this.bttScan_Documenti_Click);
            // 
            // chk_ADF
            // 
            this.chk_ADF.AutoSize = true;
            this.chk_ADF.Location = new System.Drawing.Point(12, 135);
            this.chk_ADF.Margin = new System.Windows.Forms.Padding(4);
            this.chk_ADF.Name = "chk_ADF";
            this.chk_ADF.Size = new System.Drawing.Size(96, 20);
            this.chk_ADF.TabIndex = 3;
            this.chk_ADF.Text = "Multipagina";
            this.chk_ADF.UseVisualStyleBackColor = true;
            this.chk_ADF.Visible = false;
            // 
            // statusStrip1
            // 
            this.statusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripStatusLabel1});
            this.statusStrip1.Location = new System.Drawing.Point(0, 282);
            this.statusStrip1.Name = "statusStrip1";
            this.statusStrip1.Padding = new System.Windows.Forms.Padding(2, 0, 19, 0);
            this.statusStrip1.Size = new System.Drawing.Size(504, 22);
            this.statusStrip1.TabIndex = 4;
            this.statusStrip1.Text = "statusStrip1";
            // 
            // toolStripStatusLabel1
            // 
            this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            this.toolStripStatusLabel1.Size = new System.Drawing.Size(0, 17);
            // 
            // TxtScanFolder
            // 
            this.TxtScanFolder.Location = new System.Drawing.Point(22, 203);
            this.TxtScanFolder.Margin = new System.Windows.Forms.Padding(4);
            this.TxtScanFolder.Name = "TxtScanFolder";
            this.TxtScanFolder.Size = new System.Drawing.Size(351, 22);
            this.TxtScanFolder.TabIndex = 33;
            this.TxtScanFolder.Text = "c:\\temp";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(19, 183);
            this.label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(114, 16);
            this.label1.TabIndex = 34;
            this.label1.Text = "Cartella scansioni";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.BttScanADF);
            this.groupBox1.Controls.Add(this.bttScan_Documenti);
            this.groupBox1.Controls.Add(this.bttScan_specialDoc);
            this.groupBox1.Location = new System.Drawing.Point(11, -1);
            this.groupBox1.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Padding = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.groupBox1.Size = new System.Drawing.Size(337, 156);
            this.groupBox1.TabIndex = 35;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Documenti";
            // 
            // BttScanADF
            // 
            this.BttScanADF.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("BttScanADF.BackgroundImage")));
            this.BttScanADF.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BttScanADF.Location = new System.Drawing.Point(115, 32);
            this.BttScanADF.Margin = new System.Windows.Forms.Padding(4);
            this.BttScanADF.Name = "BttScanADF";
            this.BttScanADF.Size = new System.Drawing.Size(100, 105);
            this.BttScanADF.TabIndex = 4;
            this.BttScanADF.Text = "Multi Pagina";
            this.BttScanADF.TextAlign = System.Drawing.ContentAlignment.TopLeft;
            this.BttScanADF.UseVisualStyleBackColor = true;
            this.BttScanADF.Click += new System.EventHandler(this.BttScanADF_Click);
            // 
            // bttApriCartella
            // 
            this.bttApriCartella.BackColor = System.Drawing.SystemColors.Control;
            this.bttApriCartella.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("bttApriCartella.BackgroundImage")));
            this.bttApriCartella.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.bttApriCartella.Location = new System.Drawing.Point(380, 183);
            this.bttApriCartella.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.bttApriCartella.Name = "bttApriCartella";
            this.bttApriCartella.Size = new System.Drawing.Size(59, 61);
            this.bttApriCartella.TabIndex = 36;
            this.bttApriCartella.TextAlign = System.Drawing.ContentAlignment.TopLeft;
            this.bttApriCartella.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage;
            this.toolTip1.SetToolTip(this.bttApriCartella, "Apre la cartella in cui sono contenuti i file con le scansioni effettuate");
            this.bttApriCartella.UseVisualStyleBackColor = true;
            this.bttApriCartella.Click += new System.EventHandler(this.bttApriCartella_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8F);
            this.label2.Location = new System.Drawing.Point(438, 269);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(54, 13);
            this.label2.TabIndex = 37;
            this.label2.Text = "Rev: 1.03";
            // 
            // Demo_MPS
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(504, 304);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.bttApriCartella);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.chk_ADF);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.TxtScanFolder);
            this.Controls.Add(this.statusStrip1);
            this.Controls.Add(this.bttScan_Badge);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "Demo_MPS";
            this.Text = "Scansione ";
            this.Load += new System.EventHandler(this.Demo_MPS_Load);
            this.statusStrip1.ResumeLayout(false);
            this.statusStrip1.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private System.Windows.Forms.Button bttScan_Badge;
        private System.Windows.Forms.Button bttScan_specialDoc;
        private System.Windows.Forms.Button bttScan_Documenti;
        private System.Windows.Forms.CheckBox chk_ADF;
        private System.Windows.Forms.StatusStrip statusStrip1;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel1;
        private System.Windows.Forms.TextBox TxtScanFolder;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Button bttApriCartella;
        private System.Windows.Forms.Button BttScanADF;
        private System.Windows.Forms.ToolTip toolTip1;
        private System.Windows.Forms.Label label2;

    }
}
