using System;

namespace Drarivan.Common.Net
{
  class AboutBox : System.Windows.Forms.Form
  {
    private System.Windows.Forms.Panel panel1;
    private System.Windows.Forms.Label labelFax;
    private System.Windows.Forms.Label labelPhone;
    private System.Windows.Forms.Label labelSales;
    private System.Windows.Forms.Label labelSupport;
    private System.Windows.Forms.Label labelBuild;
    private System.Windows.Forms.Label labelWeb;
    private System.Windows.Forms.Label labelCopyright;
    private System.Windows.Forms.Label labelProduct;
    private System.Windows.Forms.PictureBox Logo;
    private System.ComponentModel.Container components;
    private bool copyrightStringChanged = false;

    public AboutBox()
    {
      InitializeComponent();
    }

    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      if (disposing)
      {
        if (components != null)
        {
          components.Dispose();
        }
      }
      base.Dispose(disposing);
    }

    public void ChangeCopyright(string stringCopyright)
    {
      labelCopyright.Text = stringCopyright;
      copyrightStringChanged = true;
    }

    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AboutBox));
      this.panel1 = new System.Windows.Forms.Panel();
      this.labelFax = new System.Windows.Forms.Label();
      this.labelPhone = new System.Windows.Forms.Label();
      this.labelSales = new System.Windows.Forms.Label();
      this.labelSupport = new System.Windows.Forms.Label();
      this.labelBuild = new System.Windows.Forms.Label();
      this.labelWeb = new System.Windows.Forms.Label();
      this.labelCopyright = new System.Windows.Forms.Label();
      this.labelProduct = new System.Windows.Forms.Label();
      this.Logo = new System.Windows.Forms.PictureBox();
      this.panel1.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.Logo)).BeginInit();
      this.SuspendLayout();
      // 
      // panel1
      // 
      this.panel1.Controls.Add(this.labelFax);
      this.panel1.Controls.Add(this.labelPhone);
      this.panel1.Controls.Add(this.labelSales);
      this.panel1.Controls.Add(this.labelSupport);
      this.panel1.Controls.Add(this.labelBuild);
      this.panel1.Controls.Add(this.labelWeb);
      this.panel1.Controls.Add(this.labelCopyright);
      this.panel1.Controls.Add(this.labelProduct);
      this.panel1.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.panel1.ForeColor = System.Drawing.SystemColors.GrayText;
      this.panel1.Location = new System.Drawing.Point(326, 0);
      this.panel1.Name = "panel1";
      this.panel1.Size = new System.Drawing.Size(444, 195);
      this.panel1.TabIndex = 1;
      // 
      // labelFax
      // 
      this.labelFax.AutoSize = true;
      this.labelFax.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.labelFax.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
      this.labelFax.Location = new System.Drawing.Point(282, 167);
      this.labelFax.Name = "labelFax";
      this.labelFax.Size = new System.Drawing.Size(114, 14);
      this.labelFax.TabIndex = 16;
      this.labelFax.Text = "FAX: 555.010.0199";
      this.labelFax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // 
      // labelPhone
      // 
      this.labelPhone.AutoSize = true;
      this.labelPhone.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.labelPhone.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
      this.labelPhone.Location = new System.Drawing.Point(20, 167);
      this.labelPhone.Name = "labelPhone";
      this.labelPhone.Size = new System.Drawing.Size(152, 14);
      this.labelPhone.TabIndex = 15;
      this.labelPhone.Text = "Telephone: 555.010.0100";
      this.labelPhone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // 
      // labelSales
      // 
      this.labelSales.AutoSize = true;
      this.labelSales.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.labelSales.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
      this.labelSales.Location = new System.Drawing.Point(282, 144);
      this.labelSales.Name = "labelSales";
      this.labelSales.Size = new System.Drawing.Size(151, 14);
      this.labelSales.TabIndex = 14;
      this.labelSales.Text = "Sales: sales@northwind.example";
      this.labelSales.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // 
      // labelSupport
      // 
      this.labelSupport.AutoSize = true;
      this.labelSupport.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.labelSupport.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
      this.labelSupport.Location = new System.Drawing.Point(20, 144);
      this.labelSupport.Name = "labelSupport";
      this.labelSupport.Size = new System.Drawing.Size(185, 14);
      this.labelSupport.TabIndex = 13;
      this.labelSupport.Text = "Support: support@northwind.example";
      this.labelSupport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // 
      // labelBuild
      // 
      this.labelBuild.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.labelBuild.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
      this.labelBuild.Location = new System.Drawing.Point(7, 42);
      this.labelBuild.Name = "labelBuild";
      this.labelBuild.Size = new System.Drawing.Size(429, 15);
      this.labelBuild.TabIndex = 12;
      this.labelBuild.Text = "Build 1.0.0.0";
      this.labelBuild.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // 
      // labelWeb
      // 
      this.labelWeb.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.labelWeb.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
      this.labelWeb.Location = new System.Drawing.Point(7, 114);
      this.labelWeb.Name = "labelWeb";
      this.labelWeb.Size = new System.Drawing.Size(429, 22);
      this.labelWeb.TabIndex = 11;
      this.labelWeb.Text = "Web: http://www.northwind.example";
      this.labelWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // 
      // labelCopyright
      // 
      this.labelCopyright.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.labelCopyright.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
      this.labelCopyright.Location = new System.Drawing.Point(4, 65);
      this.labelCopyright.Name = "labelCopyright";
      this.labelCopyright.Size = new System.Drawing.Size(429, 41);
      this.labelCopyright.TabIndex = 10;
      this.labelCopyright.Text = "Copyright © 1997-2009 Northwind Software Ltd.\nAll Rights Reserved.";
      this.labelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // 
      // labelProduct
      // 
      this.labelProduct.Font = new System.Drawing.Font("Tahoma", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.labelProduct.ForeColor = System.Drawing.SystemColors.ControlDarkDark;
      this.labelProduct.Location = new System.Drawing.Point(7, 9);
      this.labelProduct.Name = "labelProduct";
      this.labelProduct.Size = new System.Drawing.Size(429, 25);
      this.labelProduct.TabIndex = 9;
      this.labelProduct.Text = "Drarivan Northwind";
      this.labelProduct.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
      // 
      // Logo
      // 
      this.Logo.Image = ((System.Drawing.Image)(resources.GetObject("Logo.Image")));
      this.Logo.Location = new System.Drawing.Point(29, 34);
      this.Logo.Name = "Logo";
      this.Logo.Size = new System.Drawing.Size(276, 147);
      this.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
      this.Logo.TabIndex = 2;
      this.Logo.TabStop = false;
      // 
      // AboutBox
      // 
      this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
      this.BackColor = System.Drawing.Color.White;
      this.ClientSize = new System.Drawing.Size(771, 196);
      this.Controls.Add(this.Logo);
      this.Controls.Add(this.panel1);
      this.Font = new System.Drawing.Font("Tahoma", 7.8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.Name = "AboutBox";
      this.ShowInTaskbar = false;
      this.Text = "About Drarivan Northwind";
      this.Load += new System.EventHandler(this.AboutBox_Load);
      this.panel1.ResumeLayout(false);
      this.panel1.PerformLayout();
      ((System.ComponentModel.ISupportInitialize)(this.Logo)).EndInit();
      this.ResumeLayout(false);
      this.PerformLayout();

    }

    private void AboutBox_Load(object sender, System.EventArgs e)
    {
      System.Reflection.Assembly assem = System.Reflection.Assembly.GetExecutingAssembly();
      System.Reflection.AssemblyName assemName = assem.GetName();

      this.Text = "About " + assemName.Name;

      this.labelProduct.Text = assemName.Name;
      this.labelBuild.Text = "Build " + assemName.Version.ToString();


      if (copyrightStringChanged == false)
      {
        Attribute[] assemblyCopyright = System.Attribute.GetCustomAttributes(assem, typeof(System.Reflection.AssemblyCopyrightAttribute));
        if (assemblyCopyright.Length > 0)
        {
          System.Reflection.AssemblyCopyrightAttribute assemCopyright = assemblyCopyright[0] as System.Reflection.AssemblyCopyrightAttribute;
          if (null != assemCopyright)
          {
            this.labelCopyright.Text = assemCopyright.Copyright.ToString();
          }
        }
      }

      if (IntPtr.Size == 4)
      {
        this.labelBuild.Text += " 32-bit";
      }
      else if (IntPtr.Size == 8)
      {
        this.labelBuild.Text += " 64-bit";
      }
    }
  }
}
