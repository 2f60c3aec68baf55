/*
 * Builds the client registration window: captioned input fields, context menus, a toolbar whose
 * icons come from an image list, and grouped account-code and selection panels.
 */
using System;
using System.Data.SqlClient;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Diagnostics;
using Microsoft.VisualBasic;

using CrystalDecisions.Shared;
using CrystalDecisions.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

using WelnoNo.Bug.Transaccion;
using WelnoNo.ConexionBD;
using WelnoNo.Mensajes;

namespace WelnoNo
{
	public partial class frmcxc_AltaClientes : System.Windows.Forms.Form
	{
        /// <summary>
        /// Layout stays suspended while controls are created and placed, then resumes in nesting
        /// order; each toolbar button's ImageIndex points into imlToolBar, which is loaded from the
        /// resource stream.
        /// </summary>
        [DebuggerStepThrough()]private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmcxc_AltaClientes));
            this.PicLogo = new System.Windows.Forms.PictureBox();
            this.txtFol = new ControlTextBoxString.clase_TextBoxString();
            this.txtCur = new ControlTextBoxString.clase_TextBoxString();
            this.txtEma = new ControlTextBoxString.clase_TextBoxString();
            this.txtFax = new ControlTextBoxString.clase_TextBoxString();
            this.txtTel = new ControlTextBoxString.clase_TextBoxString();
            this.txtCp = new ControlTextBoxString.clase_TextBoxString();
            this.txtCiu = new ControlTextBoxString.clase_TextBoxString();
            this.cmnuCiu = new System.Windows.Forms.ContextMenu();
            this.mncCiu = new System.Windows.Forms.MenuItem();
            this.mncAltaCiudades = new System.Windows.Forms.MenuItem();
            this.Label3 = new System.Windows.Forms.Label();
            this.lblCiu = new System.Windows.Forms.Label();
            this.Label18 = new System.Windows.Forms.Label();
            this.Label19 = new System.Windows.Forms.Label();
            this.Label20 = new System.Windows.Forms.Label();
            this.Label21 = new System.Windows.Forms.Label();
            this.Label23 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label4 = new System.Windows.Forms.Label();
            this.txtCol = new ControlTextBoxString.clase_TextBoxString();
            this.txtDom = new ControlTextBoxString.clase_TextBoxString();
            this.Label24 = new System.Windows.Forms.Label();
            this.Label25 = new System.Windows.Forms.Label();
            this.Label26 = new System.Windows.Forms.Label();
            this.cmnuCli = new System.Windows.Forms.ContextMenu();
            this.mncCli = new System.Windows.Forms.MenuItem();
            this.mnuAsgNumCli = new System.Windows.Forms.MenuItem();
            this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.lblGpo = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label17 = new System.Windows.Forms.Label();
            this.CheckBox10 = new System.Windows.Forms.CheckBox();
            this.CheckBox9 = new System.Windows.Forms.CheckBox();
            this.CheckBox8 = new System.Windows.Forms.CheckBox();
            this.CheckBox7 = new System.Windows.Forms.CheckBox();
            this.CheckBox6 = new System.Windows.Forms.CheckBox();
            this.CheckBox5 = new System.Windows.Forms.CheckBox();
            this.CheckBox4 = new System.Windows.Forms.CheckBox();
            this.CheckBox3 = new System.Windows.Forms.CheckBox();
            this.CheckBox2 = new System.Windows.Forms.CheckBox();
            this.CheckBox1 = new System.Windows.Forms.CheckBox();
            this.txtCli = new System.Windows.Forms.TextBox();
            this.txtRfc = new ControlTextBoxStringNup.clase_TextBoxStringNup();
            this.cmsRfc = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.cmsRfcNac = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsRfcExt = new System.Windows.Forms.ToolStripMenuItem();
            this.txtNom = new ControlTextBoxString.clase_TextBoxString();
            this.lblSub3 = new System.Windows.Forms.Label();
            this.lblSub2 = new System.Windows.Forms.Label();
            this.lblSub1 = new System.Windows.Forms.Label();
            this.lblMayor = new System.Windows.Forms.Label();
            this.txtCc1 = new System.Windows.Forms.TextBox();
            this.cmnCtaContab = new System.Windows.Forms.ContextMenu();
            this.mniConCatCta = new System.Windows.Forms.MenuItem();
            this.mnuAltaCtaContab = new System.Windows.Forms.MenuItem();
            this.txtCc4 = new System.Windows.Forms.TextBox();
            this.txtCc3 = new System.Windows.Forms.TextBox();
            this.txtCc2 = new System.Windows.Forms.TextBox();
            this.lblMsgBD = new System.Windows.Forms.Label();
            this.txtCc1x = new System.Windows.Forms.TextBox();
            this.cmnuCtaComp = new System.Windows.Forms.ContextMenu();
            this.mniConCatComp = new System.Windows.Forms.MenuItem();
            this.txtcc4x = new System.Windows.Forms.TextBox();
            this.txtcc3x = new System.Windows.Forms.TextBox();
            this.txtcc2x = new System.Windows.Forms.TextBox();
            this.lblSub3x = new System.Windows.Forms.Label();
            this.lblSub2x = new System.Windows.Forms.Label();
            this.lblSub1x = new System.Windows.Forms.Label();
            this.lblMayorx = new System.Windows.Forms.Label();
            this.cmbPre = new System.Windows.Forms.ComboBox();
            this.txtDsc = new System.Windows.Forms.TextBox();
            this.txtDias = new System.Windows.Forms.TextBox();
            this.txtCre = new System.Windows.Forms.TextBox();
            this.Label14 = new System.Windows.Forms.Label();
            this.Label15 = new System.Windows.Forms.Label();
            this.txtZon = new System.Windows.Forms.TextBox();
            this.cmnuZon = new System.Windows.Forms.ContextMenu();
            this.mnuConZon = new System.Windows.Forms.MenuItem();
            this.mnuAltZon = new System.Windows.Forms.MenuItem();
            this.lblZon = new System.Windows.Forms.Label();
            this.Label12 = new System.Windows.Forms.Label();
            this.Label22 = new System.Windows.Forms.Label();
            this.txtNomCom = new ControlTextBoxString.clase_TextBoxString();
            this.Label27 = new System.Windows.Forms.Label();
            this.Label5 = new System.Windows.Forms.Label();
            this.Label7 = new System.Windows.Forms.Label();
            this.Label8 = new System.Windows.Forms.Label();
            this.Label28 = new System.Windows.Forms.Label();
            this.txtNum = new ControlTextBoxString.clase_TextBoxString();
            this.Label29 = new System.Windows.Forms.Label();
            this.txtMun = new ControlTextBoxString.clase_TextBoxString();
            this.Label30 = new System.Windows.Forms.Label();
            this.txtCC = new ControlTextBoxString.clase_TextBoxString();
            this.chkRfc = new System.Windows.Forms.CheckBox();
            this.lblCorp = new System.Windows.Forms.Label();
            this.Label32 = new System.Windows.Forms.Label();
            this.txtCorp = new System.Windows.Forms.TextBox();
            this.cmsCorp = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.ConsultarGruposToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.AltaDeGruposToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.txtGpo = new System.Windows.Forms.TextBox();
            this.cmsGpo = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.ToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItem2 = new System.Windows.Forms.ToolStripMenuItem();
            this.Label31 = new System.Windows.Forms.Label();
            this.txtCtaPag = new System.Windows.Forms.TextBox();
            this.cmbMetPag = new System.Windows.Forms.ComboBox();
            this.Label33 = new System.Windows.Forms.Label();
            this.cmbForPag = new System.Windows.Forms.ComboBox();
            this.Label35 = new System.Windows.Forms.Label();
            this.lblCveSat = new System.Windows.Forms.Label();
            this.Label34 = new System.Windows.Forms.Label();
            this.txtCveSat = new System.Windows.Forms.TextBox();
            this.cmsConBanSat = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.cmsBancosSat = new System.Windows.Forms.ToolStripMenuItem();
            this.txtCtaBan = new ControlTextBoxString.clase_TextBoxString();
            this.Label36 = new System.Windows.Forms.Label();
            this.chkEnvEma = new System.Windows.Forms.CheckBox();
            this.cmnuGpo = new System.Windows.Forms.ContextMenu();
            this.mnuConGpo = new System.Windows.Forms.MenuItem();
            this.mnuAltGpo = new System.Windows.Forms.MenuItem();
            this.tbaPrincipal = new System.Windows.Forms.ToolBar();
            this.ToolBarButton2 = new System.Windows.Forms.ToolBarButton();
            this.ttbaSep1 = new System.Windows.Forms.ToolBarButton();
            this.btbaConsultarClientes = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton5 = new System.Windows.Forms.ToolBarButton();
            this.Seleccion = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton1 = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton6 = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton7 = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton8 = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton9 = new System.Windows.Forms.ToolBarButton();
            this.Grabar = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton11 = new System.Windows.Forms.ToolBarButton();
            this.Cancelar = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton13 = new System.Windows.Forms.ToolBarButton();
            this.Borrar = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton3 = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton4 = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton10 = new System.Windows.Forms.ToolBarButton();
            this.Limpiar = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton12 = new System.Windows.Forms.ToolBarButton();
            this.Sat = new System.Windows.Forms.ToolBarButton();
            this.ToolBarButton14 = new System.Windows.Forms.ToolBarButton();
            this.Pdf = new System.Windows.Forms.ToolBarButton();
            this.imlToolBar = new System.Windows.Forms.ImageList(this.components);
            this.ErrorProv = new System.Windows.Forms.ErrorProvider(this.components);
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.GroupBox5 = new System.Windows.Forms.GroupBox();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.Label11 = new System.Windows.Forms.Label();
            this.GroupBox6 = new System.Windows.Forms.GroupBox();
            this.fraSel = new System.Windows.Forms.GroupBox();
            this.Label6 = new System.Windows.Forms.Label();
            this.grdSel = new System.Windows.Forms.DataGrid();
            this.DataGridTableStyle1 = new System.Windows.Forms.DataGridTableStyle();
            this.xCve = new WelnoNo.DataGridTextBoxColumnNoActiveCell();
            this.xDes = new WelnoNo.DataGridTextBoxColumnNoActiveCell();
            this.fraCtaContab = new System.Windows.Forms.GroupBox();
            this.fraCta2 = new System.Windows.Forms.GroupBox();
            this.Label9 = new System.Windows.Forms.Label();
            this.fraCta = new System.Windows.Forms.GroupBox();
            this.Label10 = new System.Windows.Forms.Label();
            this.fraCuenta = new System.Windows.Forms.GroupBox();
            this.fraCtaContabx = new System.Windows.Forms.GroupBox();
            this.fraCom2 = new System.Windows.Forms.GroupBox();
            this.Label13 = new System.Windows.Forms.Label();
            this.fraCom = new System.Windows.Forms.GroupBox();
            this.Label16 = new System.Windows.Forms.Label();
            this.fraCuentaX = new System.Windows.Forms.GroupBox();
            this.GroupBox7 = new System.Windows.Forms.GroupBox();
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.PicLogo)).BeginInit();
            this.cmsRfc.SuspendLayout();
            this.cmsCorp.SuspendLayout();
            this.cmsGpo.SuspendLayout();
            this.cmsConBanSat.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ErrorProv)).BeginInit();
            this.GroupBox1.SuspendLayout();
            this.GroupBox5.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.GroupBox6.SuspendLayout();
            this.fraSel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdSel)).BeginInit();
            this.fraCtaContab.SuspendLayout();
            this.fraCta2.SuspendLayout();
            this.fraCta.SuspendLayout();
            this.fraCuenta.SuspendLayout();
            this.fraCtaContabx.SuspendLayout();
            this.fraCom2.SuspendLayout();
            this.fraCom.SuspendLayout();
            this.fraCuentaX.SuspendLayout();
            this.GroupBox7.SuspendLayout();
            this.GroupBox3.SuspendLayout();
            this.SuspendLayout();
            // 
            // PicLogo
            // 
            this.PicLogo.Location = new System.Drawing.Point(8, 452);
            this.PicLogo.Name = "PicLogo";
            this.PicLogo.Size = new System.Drawing.Size(96, 32);
            this.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.PicLogo.TabIndex = 28;
            this.PicLogo.TabStop = false;
            // 
            // txtFol
            // 
            this.txtFol.Location = new System.Drawing.Point(72, 11);
            this.txtFol.MaxLength = 10;
            this.txtFol.Name = "txtFol";
            this.txtFol.Size = new System.Drawing.Size(112, 20);
            this.txtFol.TabIndex = 0;
            this.ToolTip1.SetToolTip(this.txtFol, "Folio fiscal");
            // 
            // txtCur
            // 
            this.txtCur.Location = new System.Drawing.Point(320, 11);
            this.txtCur.MaxLength = 20;
            this.txtCur.Name = "txtCur";
            this.txtCur.Size = new System.Drawing.Size(120, 20);
            this.txtCur.TabIndex = 1;
            this.ToolTip1.SetToolTip(this.txtCur, "Clave única de registro de población.");
            // 
            // txtEma
            // 
            this.txtEma.Location = new System.Drawing.Point(72, 31);
            this.txtEma.MaxLength = 80;
            this.txtEma.Name = "txtEma";
            this.txtEma.Size = new System.Drawing.Size(368, 20);
            this.txtEma.TabIndex = 2;
            this.ToolTip1.SetToolTip(this.txtEma, "e-mail.  Dirección electrónica.");
            // 
            // txtFax
            // 
            this.txtFax.Location = new System.Drawing.Point(288, 11);
            this.txtFax.MaxLength = 24;
            this.txtFax.Name = "txtFax";
            this.txtFax.Size = new System.Drawing.Size(152, 20);
            this.txtFax.TabIndex = 1;
            this.ToolTip1.SetToolTip(this.txtFax, "Fax");
            // 
            // txtTel
            // 
            this.txtTel.Location = new System.Drawing.Point(72, 11);
            this.txtTel.MaxLength = 24;
            this.txtTel.Name = "txtTel";
            this.txtTel.Size = new System.Drawing.Size(152, 20);
            this.txtTel.TabIndex = 0;
            this.ToolTip1.SetToolTip(this.txtTel, "Teléfonos");
            // 
            // txtCp
            // 
            this.txtCp.Location = new System.Drawing.Point(400, 120);
            this.txtCp.MaxLength = 5;
            this.txtCp.Name = "txtCp";
            this.txtCp.Size = new System.Drawing.Size(40, 20);
            this.txtCp.TabIndex = 8;
            this.ToolTip1.SetToolTip(this.txtCp, "Código postal");
            // 
            // txtCiu
            // 
            this.txtCiu.ContextMenu = this.cmnuCiu;
            this.txtCiu.Location = new System.Drawing.Point(72, 120);
            this.txtCiu.MaxLength = 3;
            this.txtCiu.Name = "txtCiu";
            this.txtCiu.Size = new System.Drawing.Size(32, 20);
            this.txtCiu.TabIndex = 7;
            this.ToolTip1.SetToolTip(this.txtCiu, "Ciudad");
            // 
            // cmnuCiu
            // 
            this.cmnuCiu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mncCiu,
            this.mncAltaCiudades});
            // 
            // mncCiu
            // 
            this.mncCiu.Index = 0;
            this.mncCiu.Text = "Consultar ciudades";
            // 
            // mncAltaCiudades
            // 
            this.mncAltaCiudades.Index = 1;
            this.mncAltaCiudades.Text = "Alta de ciudades";
            // 
            // Label3
            // 
            this.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label3.Location = new System.Drawing.Point(8, 31);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(64, 20);
            this.Label3.TabIndex = 60;
            this.Label3.Text = "E-mail";
            this.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label3, "e-mail.  Dirección electrónica.");
            // 
            // lblCiu
            // 
            this.lblCiu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblCiu.Location = new System.Drawing.Point(104, 120);
            this.lblCiu.Name = "lblCiu";
            this.lblCiu.Size = new System.Drawing.Size(264, 20);
            this.lblCiu.TabIndex = 47;
            this.lblCiu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblCiu, "Nombre de la ciudad");
            // 
            // Label18
            // 
            this.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label18.Location = new System.Drawing.Point(256, 11);
            this.Label18.Name = "Label18";
            this.Label18.Size = new System.Drawing.Size(64, 20);
            this.Label18.TabIndex = 37;
            this.Label18.Text = "Curp";
            this.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label18, "Clave única de registro de población.");
            // 
            // Label19
            // 
            this.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label19.ImageAlign = System.Drawing.ContentAlignment.TopLeft;
            this.Label19.Location = new System.Drawing.Point(8, 11);
            this.Label19.Name = "Label19";
            this.Label19.Size = new System.Drawing.Size(64, 20);
            this.Label19.TabIndex = 36;
            this.Label19.Text = "Folio";
            this.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label19, "Folio fiscal");
            // 
            // Label20
            // 
            this.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label20.Location = new System.Drawing.Point(368, 120);
            this.Label20.Name = "Label20";
            this.Label20.Size = new System.Drawing.Size(32, 20);
            this.Label20.TabIndex = 35;
            this.Label20.Text = "Cp";
            this.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label20, "Código postal");
            // 
            // Label21
            // 
            this.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label21.Location = new System.Drawing.Point(8, 120);
            this.Label21.Name = "Label21";
            this.Label21.Size = new System.Drawing.Size(64, 20);
            this.Label21.TabIndex = 34;
            this.Label21.Text = "Ciudad";
            this.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label21, "Ciudad");
            // 
            // Label23
            // 
            this.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label23.Location = new System.Drawing.Point(8, 100);
            this.Label23.Name = "Label23";
            this.Label23.Size = new System.Drawing.Size(64, 20);
            this.Label23.TabIndex = 32;
            this.Label23.Text = "Colonia";
            this.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label23, "Colonia");
            // 
            // Label2
            // 
            this.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label2.Location = new System.Drawing.Point(8, 11);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(64, 20);
            this.Label2.TabIndex = 33;
            this.Label2.Text = "Teléfono";
            this.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label2, "Teléfonos");
            // 
            // Label4
            // 
            this.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label4.Location = new System.Drawing.Point(256, 11);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(32, 20);
            this.Label4.TabIndex = 56;
            this.Label4.Text = "Fax";
            this.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label4, "Fax");
            // 
            // txtCol
            // 
            this.txtCol.Location = new System.Drawing.Point(72, 100);
            this.txtCol.MaxLength = 80;
            this.txtCol.Name = "txtCol";
            this.txtCol.Size = new System.Drawing.Size(368, 20);
            this.txtCol.TabIndex = 6;
            this.ToolTip1.SetToolTip(this.txtCol, "Colonia");
            // 
            // txtDom
            // 
            this.txtDom.Location = new System.Drawing.Point(72, 80);
            this.txtDom.MaxLength = 80;
            this.txtDom.Name = "txtDom";
            this.txtDom.Size = new System.Drawing.Size(296, 20);
            this.txtDom.TabIndex = 4;
            this.ToolTip1.SetToolTip(this.txtDom, "Domicilio fiscal del cliente");
            // 
            // Label24
            // 
            this.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label24.Location = new System.Drawing.Point(8, 80);
            this.Label24.Name = "Label24";
            this.Label24.Size = new System.Drawing.Size(64, 20);
            this.Label24.TabIndex = 31;
            this.Label24.Text = "Domicilio";
            this.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label24, "Domicilio fiscal del cliente");
            // 
            // Label25
            // 
            this.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label25.Location = new System.Drawing.Point(8, 40);
            this.Label25.Name = "Label25";
            this.Label25.Size = new System.Drawing.Size(64, 20);
            this.Label25.TabIndex = 30;
            this.Label25.Text = "Nombre";
            this.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label25, "Nombre fiscal del cliente");
            // 
            // Label26
            // 
            this.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label26.Location = new System.Drawing.Point(280, 16);
            this.Label26.Name = "Label26";
            this.Label26.Size = new System.Drawing.Size(32, 20);
            this.Label26.TabIndex = 29;
            this.Label26.Text = "Rfc";
            this.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label26, "Registro federal de causantes");
            // 
            // cmnuCli
            // 
            this.cmnuCli.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mncCli,
            this.mnuAsgNumCli});
            // 
            // mncCli
            // 
            this.mncCli.Index = 0;
            this.mncCli.Text = "&Consultar clientes";
            // 
            // mnuAsgNumCli
            // 
            this.mnuAsgNumCli.Index = 1;
            this.mnuAsgNumCli.Text = "&Asignar número de cliente";
            // 
            // lblGpo
            // 
            this.lblGpo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblGpo.Location = new System.Drawing.Point(40, 32);
            this.lblGpo.Name = "lblGpo";
            this.lblGpo.Size = new System.Drawing.Size(144, 19);
            this.lblGpo.TabIndex = 80;
            this.lblGpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblGpo, "Descripción del grupo");
            // 
            // Label1
            // 
            this.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label1.Location = new System.Drawing.Point(40, 16);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(144, 16);
            this.Label1.TabIndex = 79;
            this.Label1.Text = "Descripción del grupo";
            this.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.ToolTip1.SetToolTip(this.Label1, "Descripción del grupo");
            // 
            // Label17
            // 
            this.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label17.Location = new System.Drawing.Point(8, 16);
            this.Label17.Name = "Label17";
            this.Label17.Size = new System.Drawing.Size(32, 16);
            this.Label17.TabIndex = 76;
            this.Label17.Text = "Gpo";
            this.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.ToolTip1.SetToolTip(this.Label17, "Grupo");
            // 
            // CheckBox10
            // 
            this.CheckBox10.Location = new System.Drawing.Point(152, 8);
            this.CheckBox10.Name = "CheckBox10";
            this.CheckBox10.Size = new System.Drawing.Size(16, 16);
            this.CheckBox10.TabIndex = 9;
            this.ToolTip1.SetToolTip(this.CheckBox10, "Selección");
            // 
            // CheckBox9
            // 
            this.CheckBox9.Location = new System.Drawing.Point(136, 8);
            this.CheckBox9.Name = "CheckBox9";
            this.CheckBox9.Size = new System.Drawing.Size(16, 16);
            this.CheckBox9.TabIndex = 8;
            this.ToolTip1.SetToolTip(this.CheckBox9, "Selección");
            // 
            // CheckBox8
            // 
            this.CheckBox8.Location = new System.Drawing.Point(120, 8);
            this.CheckBox8.Name = "CheckBox8";
            this.CheckBox8.Size = new System.Drawing.Size(16, 16);
            this.CheckBox8.TabIndex = 7;
            this.ToolTip1.SetToolTip(this.CheckBox8, "Selección");
            // 
            // CheckBox7
            // 
            this.CheckBox7.Location = new System.Drawing.Point(104, 8);
            this.CheckBox7.Name = "CheckBox7";
            this.CheckBox7.Size = new System.Drawing.Size(16, 16);
            this.CheckBox7.TabIndex = 6;
            this.ToolTip1.SetToolTip(this.CheckBox7, "Selección");
            // 
            // CheckBox6
            // 
            this.CheckBox6.Location = new System.Drawing.Point(88, 8);
            this.CheckBox6.Name = "CheckBox6";
            this.CheckBox6.Size = new System.Drawing.Size(16, 16);
            this.CheckBox6.TabIndex = 5;
            this.ToolTip1.SetToolTip(this.CheckBox6, "Selección");
            // 
            // CheckBox5
            // 
            this.CheckBox5.Location = new System.Drawing.Point(72, 8);
            this.CheckBox5.Name = "CheckBox5";
            this.CheckBox5.Size = new System.Drawing.Size(16, 16);
            this.CheckBox5.TabIndex = 4;
            this.ToolTip1.SetToolTip(this.CheckBox5, "Selección");
            // 
            // CheckBox4
            // 
            this.CheckBox4.Location = new System.Drawing.Point(56, 8);
            this.CheckBox4.Name = "CheckBox4";
            this.CheckBox4.Size = new System.Drawing.Size(16, 16);
            this.CheckBox4.TabIndex = 3;
            this.ToolTip1.SetToolTip(this.CheckBox4, "Selección");
            // 
            // CheckBox3
            // 
            this.CheckBox3.Location = new System.Drawing.Point(40, 8);
            this.CheckBox3.Name = "CheckBox3";
            this.CheckBox3.Size = new System.Drawing.Size(16, 16);
            this.CheckBox3.TabIndex = 2;
            this.ToolTip1.SetToolTip(this.CheckBox3, "Selección");
            // 
            // CheckBox2
            // 
            this.CheckBox2.Location = new System.Drawing.Point(24, 8);
            this.CheckBox2.Name = "CheckBox2";
            this.CheckBox2.Size = new System.Drawing.Size(16, 16);
            this.CheckBox2.TabIndex = 1;
            this.ToolTip1.SetToolTip(this.CheckBox2, "Selección");
            // 
            // CheckBox1
            // 
            this.CheckBox1.Location = new System.Drawing.Point(8, 8);
            this.CheckBox1.Name = "CheckBox1";
            this.CheckBox1.Size = new System.Drawing.Size(16, 16);
            this.CheckBox1.TabIndex = 0;
            this.ToolTip1.SetToolTip(this.CheckBox1, "Selección");
            // 
            // txtCli
            // 
            this.txtCli.ContextMenu = this.cmnuCli;
            this.txtCli.Location = new System.Drawing.Point(72, 16);
            this.txtCli.MaxLength = 5;
            this.txtCli.Name = "txtCli";
            this.txtCli.Size = new System.Drawing.Size(40, 20);
            this.txtCli.TabIndex = 0;
            this.txtCli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.ToolTip1.SetToolTip(this.txtCli, "Clic derecho para consultar clientes");
            // 
            // txtRfc
            // 
            this.txtRfc.ContextMenuStrip = this.cmsRfc;
            this.txtRfc.Location = new System.Drawing.Point(312, 16);
            this.txtRfc.MaxLength = 15;
            this.txtRfc.Name = "txtRfc";
            this.txtRfc.Size = new System.Drawing.Size(128, 20);
            this.txtRfc.TabIndex = 1;
            this.ToolTip1.SetToolTip(this.txtRfc, "Registro federal de causantes.  XAXX010101000 público en general.");
            // 
            // cmsRfc
            // 
            this.cmsRfc.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cmsRfcNac,
            this.cmsRfcExt});
            this.cmsRfc.Name = "ContextMenuStrip1";
            this.cmsRfc.Size = new System.Drawing.Size(291, 48);
            // 
            // cmsRfcNac
            // 
            this.cmsRfcNac.Name = "cmsRfcNac";
            this.cmsRfcNac.Size = new System.Drawing.Size(290, 22);
            this.cmsRfcNac.Text = "Insertar Rfc Público en General &Nacional";
            // 
            // cmsRfcExt
            // 
            this.cmsRfcExt.Name = "cmsRfcExt";
            this.cmsRfcExt.Size = new System.Drawing.Size(290, 22);
            this.cmsRfcExt.Text = "Insertar Rfc Público en General &Extranjero";
            // 
            // txtNom
            // 
            this.txtNom.Location = new System.Drawing.Point(72, 40);
            this.txtNom.MaxLength = 80;
            this.txtNom.Name = "txtNom";
            this.txtNom.Size = new System.Drawing.Size(368, 20);
            this.txtNom.TabIndex = 2;
            this.ToolTip1.SetToolTip(this.txtNom, "Nombre fiscal del cliente");
            // 
            // lblSub3
            // 
            this.lblSub3.AutoSize = true;
            this.lblSub3.ForeColor = System.Drawing.Color.Red;
            this.lblSub3.Location = new System.Drawing.Point(16, 57);
            this.lblSub3.Name = "lblSub3";
            this.lblSub3.Size = new System.Drawing.Size(59, 13);
            this.lblSub3.TabIndex = 64;
            this.lblSub3.Text = "BANAMEX";
            this.lblSub3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblSub3, "Sub Cuenta 3");
            // 
            // lblSub2
            // 
            this.lblSub2.AutoSize = true;
            this.lblSub2.ForeColor = System.Drawing.Color.Green;
            this.lblSub2.Location = new System.Drawing.Point(16, 41);
            this.lblSub2.Name = "lblSub2";
            this.lblSub2.Size = new System.Drawing.Size(111, 13);
            this.lblSub2.TabIndex = 63;
            this.lblSub2.Text = "MONEDA NACIONAL";
            this.lblSub2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblSub2, "Sub Cuenta 2");
            // 
            // lblSub1
            // 
            this.lblSub1.AutoSize = true;
            this.lblSub1.ForeColor = System.Drawing.Color.Blue;
            this.lblSub1.Location = new System.Drawing.Point(16, 25);
            this.lblSub1.Name = "lblSub1";
            this.lblSub1.Size = new System.Drawing.Size(48, 13);
            this.lblSub1.TabIndex = 62;
            this.lblSub1.Text = "MATRIZ";
            this.lblSub1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblSub1, "Sub Cuenta 1");
            // 
            // lblMayor
            // 
            this.lblMayor.AutoSize = true;
            this.lblMayor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMayor.ForeColor = System.Drawing.Color.DarkOrange;
            this.lblMayor.Location = new System.Drawing.Point(16, 11);
            this.lblMayor.Name = "lblMayor";
            this.lblMayor.Size = new System.Drawing.Size(57, 13);
            this.lblMayor.TabIndex = 61;
            this.lblMayor.Text = "BANCOS";
            this.lblMayor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblMayor, "Cuenta de Mayor");
            // 
            // txtCc1
            // 
            this.txtCc1.ContextMenu = this.cmnCtaContab;
            this.txtCc1.Location = new System.Drawing.Point(8, 8);
            this.txtCc1.MaxLength = 4;
            this.txtCc1.Name = "txtCc1";
            this.txtCc1.Size = new System.Drawing.Size(32, 20);
            this.txtCc1.TabIndex = 0;
            this.ToolTip1.SetToolTip(this.txtCc1, "Clic derecho para consultar cuentas");
            // 
            // cmnCtaContab
            // 
            this.cmnCtaContab.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mniConCatCta,
            this.mnuAltaCtaContab});
            // 
            // mniConCatCta
            // 
            this.mniConCatCta.Index = 0;
            this.mniConCatCta.Text = "&Consultar catálogo de cuentas";
            // 
            // mnuAltaCtaContab
            // 
            this.mnuAltaCtaContab.Index = 1;
            this.mnuAltaCtaContab.Text = "&Alta de cuenta contable";
            // 
            // txtCc4
            // 
            this.txtCc4.Location = new System.Drawing.Point(104, 8);
            this.txtCc4.MaxLength = 4;
            this.txtCc4.Name = "txtCc4";
            this.txtCc4.Size = new System.Drawing.Size(32, 20);
            this.txtCc4.TabIndex = 3;
            this.ToolTip1.SetToolTip(this.txtCc4, "SubCuenta3");
            // 
            // txtCc3
            // 
            this.txtCc3.Location = new System.Drawing.Point(72, 8);
            this.txtCc3.MaxLength = 4;
            this.txtCc3.Name = "txtCc3";
            this.txtCc3.Size = new System.Drawing.Size(32, 20);
            this.txtCc3.TabIndex = 2;
            this.ToolTip1.SetToolTip(this.txtCc3, "SubCuenta2");
            // 
            // txtCc2
            // 
            this.txtCc2.Location = new System.Drawing.Point(40, 8);
            this.txtCc2.MaxLength = 4;
            this.txtCc2.Name = "txtCc2";
            this.txtCc2.Size = new System.Drawing.Size(32, 20);
            this.txtCc2.TabIndex = 1;
            this.ToolTip1.SetToolTip(this.txtCc2, "SubCuenta1");
            // 
            // lblMsgBD
            // 
            this.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblMsgBD.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMsgBD.ForeColor = System.Drawing.Color.Red;
            this.lblMsgBD.Location = new System.Drawing.Point(744, 453);
            this.lblMsgBD.Name = "lblMsgBD";
            this.lblMsgBD.Size = new System.Drawing.Size(168, 31);
            this.lblMsgBD.TabIndex = 43;
            this.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión.";
            this.ToolTip1.SetToolTip(this.lblMsgBD, "Interfase a Contabilidad inactivada.");
            // 
            // txtCc1x
            // 
            this.txtCc1x.ContextMenu = this.cmnuCtaComp;
            this.txtCc1x.Location = new System.Drawing.Point(8, 8);
            this.txtCc1x.MaxLength = 4;
            this.txtCc1x.Name = "txtCc1x";
            this.txtCc1x.Size = new System.Drawing.Size(32, 20);
            this.txtCc1x.TabIndex = 0;
            this.ToolTip1.SetToolTip(this.txtCc1x, "Clic derecho para consultar cuentas");
            // 
            // cmnuCtaComp
            // 
            this.cmnuCtaComp.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mniConCatComp});
            // 
            // mniConCatComp
            // 
            this.mniConCatComp.Index = 0;
            this.mniConCatComp.Text = "&Consultar catálogo de cuentas";
            // 
            // txtcc4x
            // 
            this.txtcc4x.Location = new System.Drawing.Point(104, 8);
            this.txtcc4x.MaxLength = 4;
            this.txtcc4x.Name = "txtcc4x";
            this.txtcc4x.Size = new System.Drawing.Size(32, 20);
            this.txtcc4x.TabIndex = 3;
            this.ToolTip1.SetToolTip(this.txtcc4x, "SubCuenta3");
            // 
            // txtcc3x
            // 
            this.txtcc3x.Location = new System.Drawing.Point(72, 8);
            this.txtcc3x.MaxLength = 4;
            this.txtcc3x.Name = "txtcc3x";
            this.txtcc3x.Size = new System.Drawing.Size(32, 20);
            this.txtcc3x.TabIndex = 2;
            this.ToolTip1.SetToolTip(this.txtcc3x, "SubCuenta2");
            // 
            // txtcc2x
            // 
            this.txtcc2x.Location = new System.Drawing.Point(40, 8);
            this.txtcc2x.MaxLength = 4;
            this.txtcc2x.Name = "txtcc2x";
            this.txtcc2x.Size = new System.Drawing.Size(32, 20);
            this.txtcc2x.TabIndex = 1;
            this.ToolTip1.SetToolTip(this.txtcc2x, "SubCuenta1");
            // 
            // lblSub3x
            // 
            this.lblSub3x.AutoSize = true;
            this.lblSub3x.ForeColor = System.Drawing.Color.Red;
            this.lblSub3x.Location = new System.Drawing.Point(16, 57);
            this.lblSub3x.Name = "lblSub3x";
            this.lblSub3x.Size = new System.Drawing.Size(59, 13);
            this.lblSub3x.TabIndex = 64;
            this.lblSub3x.Text = "BANAMEX";
            this.lblSub3x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblSub3x, "Sub Cuenta 3");
            // 
            // lblSub2x
            // 
            this.lblSub2x.AutoSize = true;
            this.lblSub2x.ForeColor = System.Drawing.Color.Green;
            this.lblSub2x.Location = new System.Drawing.Point(16, 41);
            this.lblSub2x.Name = "lblSub2x";
            this.lblSub2x.Size = new System.Drawing.Size(111, 13);
            this.lblSub2x.TabIndex = 63;
            this.lblSub2x.Text = "MONEDA NACIONAL";
            this.lblSub2x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblSub2x, "Sub Cuenta 2");
            // 
            // lblSub1x
            // 
            this.lblSub1x.AutoSize = true;
            this.lblSub1x.ForeColor = System.Drawing.Color.Blue;
            this.lblSub1x.Location = new System.Drawing.Point(16, 25);
            this.lblSub1x.Name = "lblSub1x";
            this.lblSub1x.Size = new System.Drawing.Size(48, 13);
            this.lblSub1x.TabIndex = 62;
            this.lblSub1x.Text = "MATRIZ";
            this.lblSub1x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblSub1x, "Sub Cuenta 1");
            // 
            // lblMayorx
            // 
            this.lblMayorx.AutoSize = true;
            this.lblMayorx.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMayorx.ForeColor = System.Drawing.Color.DarkOrange;
            this.lblMayorx.Location = new System.Drawing.Point(16, 11);
            this.lblMayorx.Name = "lblMayorx";
            this.lblMayorx.Size = new System.Drawing.Size(57, 13);
            this.lblMayorx.TabIndex = 61;
            this.lblMayorx.Text = "BANCOS";
            this.lblMayorx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblMayorx, "Cuenta de Mayor");
            // 
            // cmbPre
            // 
            this.cmbPre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbPre.Items.AddRange(new object[] {
            "Venta",
            "Reventa",
            "Especial"});
            this.cmbPre.Location = new System.Drawing.Point(72, 31);
            this.cmbPre.Name = "cmbPre";
            this.cmbPre.Size = new System.Drawing.Size(72, 21);
            this.cmbPre.TabIndex = 2;
            this.ToolTip1.SetToolTip(this.cmbPre, "Tabla de precio asignada para facturar");
            // 
            // txtDsc
            // 
            this.txtDsc.Location = new System.Drawing.Point(320, 31);
            this.txtDsc.Name = "txtDsc";
            this.txtDsc.Size = new System.Drawing.Size(56, 20);
            this.txtDsc.TabIndex = 3;
            this.txtDsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.ToolTip1.SetToolTip(this.txtDsc, "Porcentaje de descuento a aplicar al facturar");
            // 
            // txtDias
            // 
            this.txtDias.Location = new System.Drawing.Point(72, 51);
            this.txtDias.Name = "txtDias";
            this.txtDias.Size = new System.Drawing.Size(24, 20);
            this.txtDias.TabIndex = 4;
            this.txtDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.ToolTip1.SetToolTip(this.txtDias, "Dias de crédito");
            // 
            // txtCre
            // 
            this.txtCre.Location = new System.Drawing.Point(320, 51);
            this.txtCre.MaxLength = 12;
            this.txtCre.Name = "txtCre";
            this.txtCre.Size = new System.Drawing.Size(80, 20);
            this.txtCre.TabIndex = 5;
            this.txtCre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.ToolTip1.SetToolTip(this.txtCre, "Límite de crédito");
            // 
            // Label14
            // 
            this.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label14.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label14.Location = new System.Drawing.Point(8, 51);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(64, 20);
            this.Label14.TabIndex = 70;
            this.Label14.Text = "Dias";
            this.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label14, "Dias de crédito");
            // 
            // Label15
            // 
            this.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label15.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label15.Location = new System.Drawing.Point(256, 51);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(64, 20);
            this.Label15.TabIndex = 70;
            this.Label15.Text = "Crédito";
            this.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label15, "Límite de crédito");
            // 
            // txtZon
            // 
            this.txtZon.ContextMenu = this.cmnuZon;
            this.txtZon.Location = new System.Drawing.Point(8, 24);
            this.txtZon.MaxLength = 3;
            this.txtZon.Name = "txtZon";
            this.txtZon.Size = new System.Drawing.Size(32, 20);
            this.txtZon.TabIndex = 0;
            this.txtZon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.ToolTip1.SetToolTip(this.txtZon, "Clic derecho para consultar zonas");
            // 
            // cmnuZon
            // 
            this.cmnuZon.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuConZon,
            this.mnuAltZon});
            // 
            // mnuConZon
            // 
            this.mnuConZon.Index = 0;
            this.mnuConZon.Text = "&Consultar zonas";
            // 
            // mnuAltZon
            // 
            this.mnuAltZon.Index = 1;
            this.mnuAltZon.Text = "&Alta de zonas";
            // 
            // lblZon
            // 
            this.lblZon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblZon.Location = new System.Drawing.Point(40, 24);
            this.lblZon.Name = "lblZon";
            this.lblZon.Size = new System.Drawing.Size(400, 20);
            this.lblZon.TabIndex = 49;
            this.lblZon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblZon, "Nombre de la zona para clasificación contable");
            // 
            // Label12
            // 
            this.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label12.Location = new System.Drawing.Point(8, 8);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(32, 16);
            this.Label12.TabIndex = 50;
            this.Label12.Text = "Zon";
            this.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.ToolTip1.SetToolTip(this.Label12, "Zona para clasificación contable");
            // 
            // Label22
            // 
            this.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label22.Location = new System.Drawing.Point(40, 8);
            this.Label22.Name = "Label22";
            this.Label22.Size = new System.Drawing.Size(400, 16);
            this.Label22.TabIndex = 80;
            this.Label22.Text = "Descripción de la zona para clasificación contable";
            this.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.ToolTip1.SetToolTip(this.Label22, "Descripción de la zona para clasificación contable");
            // 
            // txtNomCom
            // 
            this.txtNomCom.Location = new System.Drawing.Point(72, 60);
            this.txtNomCom.MaxLength = 80;
            this.txtNomCom.Name = "txtNomCom";
            this.txtNomCom.Size = new System.Drawing.Size(368, 20);
            this.txtNomCom.TabIndex = 3;
            this.ToolTip1.SetToolTip(this.txtNomCom, "Nombre comercial del cliente");
            // 
            // Label27
            // 
            this.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label27.Location = new System.Drawing.Point(8, 60);
            this.Label27.Name = "Label27";
            this.Label27.Size = new System.Drawing.Size(64, 20);
            this.Label27.TabIndex = 49;
            this.Label27.Text = "Comercial";
            this.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label27, "Nombre comercial del cliente");
            // 
            // Label5
            // 
            this.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label5.Location = new System.Drawing.Point(8, 16);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(64, 20);
            this.Label5.TabIndex = 30;
            this.Label5.Text = "Cliente";
            this.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label5, "Clic derecho para consultar clientes");
            // 
            // Label7
            // 
            this.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label7.Location = new System.Drawing.Point(8, 31);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(64, 20);
            this.Label7.TabIndex = 70;
            this.Label7.Text = "Precio";
            this.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label7, "Tabla de precio asignada para facturar");
            // 
            // Label8
            // 
            this.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label8.Location = new System.Drawing.Point(256, 31);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(64, 20);
            this.Label8.TabIndex = 70;
            this.Label8.Text = "Descuento";
            this.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label8, "Porcentaje de descuento a aplicar al facturar");
            // 
            // Label28
            // 
            this.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label28.Location = new System.Drawing.Point(368, 80);
            this.Label28.Name = "Label28";
            this.Label28.Size = new System.Drawing.Size(32, 20);
            this.Label28.TabIndex = 50;
            this.Label28.Text = "Num";
            this.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label28, "Número");
            // 
            // txtNum
            // 
            this.txtNum.Location = new System.Drawing.Point(400, 80);
            this.txtNum.MaxLength = 10;
            this.txtNum.Name = "txtNum";
            this.txtNum.Size = new System.Drawing.Size(40, 20);
            this.txtNum.TabIndex = 5;
            this.ToolTip1.SetToolTip(this.txtNum, "Número");
            // 
            // Label29
            // 
            this.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label29.Location = new System.Drawing.Point(8, 140);
            this.Label29.Name = "Label29";
            this.Label29.Size = new System.Drawing.Size(64, 20);
            this.Label29.TabIndex = 52;
            this.Label29.Text = "Municipio";
            this.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label29, "Municipio o Delegación");
            // 
            // txtMun
            // 
            this.txtMun.Location = new System.Drawing.Point(72, 140);
            this.txtMun.MaxLength = 80;
            this.txtMun.Name = "txtMun";
            this.txtMun.Size = new System.Drawing.Size(368, 20);
            this.txtMun.TabIndex = 9;
            this.ToolTip1.SetToolTip(this.txtMun, "Municipio o Delegación");
            // 
            // Label30
            // 
            this.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label30.Location = new System.Drawing.Point(8, 51);
            this.Label30.Name = "Label30";
            this.Label30.Size = new System.Drawing.Size(64, 20);
            this.Label30.TabIndex = 62;
            this.Label30.Text = "CC";
            this.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label30, "Con copia para");
            // 
            // txtCC
            // 
            this.txtCC.Location = new System.Drawing.Point(72, 51);
            this.txtCC.MaxLength = 80;
            this.txtCC.Name = "txtCC";
            this.txtCC.Size = new System.Drawing.Size(368, 20);
            this.txtCC.TabIndex = 3;
            this.ToolTip1.SetToolTip(this.txtCC, "Con copia para");
            // 
            // chkRfc
            // 
            this.chkRfc.AutoSize = true;
            this.chkRfc.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.chkRfc.Location = new System.Drawing.Point(256, 19);
            this.chkRfc.Name = "chkRfc";
            this.chkRfc.Size = new System.Drawing.Size(15, 14);
            this.chkRfc.TabIndex = 146;
            this.ToolTip1.SetToolTip(this.chkRfc, "No validar Rfc para este cliente");
            this.chkRfc.UseVisualStyleBackColor = true;
            // 
            // lblCorp
            // 
            this.lblCorp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblCorp.Location = new System.Drawing.Point(106, 71);
            this.lblCorp.Name = "lblCorp";
            this.lblCorp.Size = new System.Drawing.Size(334, 19);
            this.lblCorp.TabIndex = 82;
            this.lblCorp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblCorp, "Descripción del grupo corporativo");
            // 
            // Label32
            // 
            this.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label32.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label32.Location = new System.Drawing.Point(8, 71);
            this.Label32.Name = "Label32";
            this.Label32.Size = new System.Drawing.Size(64, 20);
            this.Label32.TabIndex = 83;
            this.Label32.Text = "Gpo Corp";
            this.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label32, "Grupo corporativo");
            // 
            // txtCorp
            // 
            this.txtCorp.ContextMenuStrip = this.cmsCorp;
            this.txtCorp.Location = new System.Drawing.Point(72, 71);
            this.txtCorp.Name = "txtCorp";
            this.txtCorp.Size = new System.Drawing.Size(34, 20);
            this.txtCorp.TabIndex = 69;
            this.ToolTip1.SetToolTip(this.txtCorp, "Clic derecho para consultar ");
            // 
            // cmsCorp
            // 
            this.cmsCorp.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ConsultarGruposToolStripMenuItem,
            this.AltaDeGruposToolStripMenuItem});
            this.cmsCorp.Name = "cmsCorp";
            this.cmsCorp.Size = new System.Drawing.Size(166, 48);
            // 
            // ConsultarGruposToolStripMenuItem
            // 
            this.ConsultarGruposToolStripMenuItem.Name = "ConsultarGruposToolStripMenuItem";
            this.ConsultarGruposToolStripMenuItem.Size = new System.Drawing.Size(165, 22);
            this.ConsultarGruposToolStripMenuItem.Text = "&Consultar grupos";
            // 
            // AltaDeGruposToolStripMenuItem
            // 
            this.AltaDeGruposToolStripMenuItem.Name = "AltaDeGruposToolStripMenuItem";
            this.AltaDeGruposToolStripMenuItem.Size = new System.Drawing.Size(165, 22);
            this.AltaDeGruposToolStripMenuItem.Text = "&Alta de grupos";
            // 
            // txtGpo
            // 
            this.txtGpo.ContextMenuStrip = this.cmsGpo;
            this.txtGpo.Location = new System.Drawing.Point(6, 32);
            this.txtGpo.Name = "txtGpo";
            this.txtGpo.Size = new System.Drawing.Size(34, 20);
            this.txtGpo.TabIndex = 68;
            this.ToolTip1.SetToolTip(this.txtGpo, "Clic derecho para consultar ");
            // 
            // cmsGpo
            // 
            this.cmsGpo.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItem1,
            this.ToolStripMenuItem2});
            this.cmsGpo.Name = "cmsCorp";
            this.cmsGpo.Size = new System.Drawing.Size(166, 48);
            // 
            // ToolStripMenuItem1
            // 
            this.ToolStripMenuItem1.Name = "ToolStripMenuItem1";
            this.ToolStripMenuItem1.Size = new System.Drawing.Size(165, 22);
            this.ToolStripMenuItem1.Text = "&Consultar grupos";
            // 
            // ToolStripMenuItem2
            // 
            this.ToolStripMenuItem2.Name = "ToolStripMenuItem2";
            this.ToolStripMenuItem2.Size = new System.Drawing.Size(165, 22);
            this.ToolStripMenuItem2.Text = "&Alta de grupos";
            // 
            // Label31
            // 
            this.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label31.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label31.Location = new System.Drawing.Point(575, 9);
            this.Label31.Name = "Label31";
            this.Label31.Size = new System.Drawing.Size(78, 20);
            this.Label31.TabIndex = 144;
            this.Label31.Text = "Cuenta de pago";
            this.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label31, "Número de cuenta de pago (últimos 4 dígitos)");
            // 
            // txtCtaPag
            // 
            this.txtCtaPag.Location = new System.Drawing.Point(653, 9);
            this.txtCtaPag.MaxLength = 15;
            this.txtCtaPag.Name = "txtCtaPag";
            this.txtCtaPag.Size = new System.Drawing.Size(93, 20);
            this.txtCtaPag.TabIndex = 143;
            this.ToolTip1.SetToolTip(this.txtCtaPag, "Número de cuenta de pago (últimos 4 dígitos)");
            // 
            // cmbMetPag
            // 
            this.cmbMetPag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbMetPag.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cmbMetPag.FormattingEnabled = true;
            this.cmbMetPag.Location = new System.Drawing.Point(335, 9);
            this.cmbMetPag.Name = "cmbMetPag";
            this.cmbMetPag.Size = new System.Drawing.Size(240, 20);
            this.cmbMetPag.TabIndex = 140;
            this.ToolTip1.SetToolTip(this.cmbMetPag, "Método de Pago");
            // 
            // Label33
            // 
            this.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label33.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label33.Location = new System.Drawing.Point(255, 9);
            this.Label33.Name = "Label33";
            this.Label33.Size = new System.Drawing.Size(80, 20);
            this.Label33.TabIndex = 139;
            this.Label33.Text = "Método de Pago";
            this.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label33, "Método de Pago");
            // 
            // cmbForPag
            // 
            this.cmbForPag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbForPag.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cmbForPag.FormattingEnabled = true;
            this.cmbForPag.Location = new System.Drawing.Point(81, 9);
            this.cmbForPag.Name = "cmbForPag";
            this.cmbForPag.Size = new System.Drawing.Size(174, 20);
            this.cmbForPag.TabIndex = 138;
            this.ToolTip1.SetToolTip(this.cmbForPag, "Forma de Pago");
            // 
            // Label35
            // 
            this.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label35.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label35.Location = new System.Drawing.Point(4, 9);
            this.Label35.Name = "Label35";
            this.Label35.Size = new System.Drawing.Size(77, 20);
            this.Label35.TabIndex = 137;
            this.Label35.Text = "Forma de Pago";
            this.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label35, "Forma de Pago");
            // 
            // lblCveSat
            // 
            this.lblCveSat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblCveSat.Location = new System.Drawing.Point(99, 71);
            this.lblCveSat.Name = "lblCveSat";
            this.lblCveSat.Size = new System.Drawing.Size(149, 20);
            this.lblCveSat.TabIndex = 87;
            this.lblCveSat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.lblCveSat, "Nombre del banco SAT para transferencias");
            // 
            // Label34
            // 
            this.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label34.Location = new System.Drawing.Point(248, 71);
            this.Label34.Name = "Label34";
            this.Label34.Size = new System.Drawing.Size(70, 20);
            this.Label34.TabIndex = 86;
            this.Label34.Text = "Cuenta Bco";
            this.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label34, "Cuenta bancaria para transferencias");
            // 
            // txtCveSat
            // 
            this.txtCveSat.ContextMenuStrip = this.cmsConBanSat;
            this.txtCveSat.Location = new System.Drawing.Point(73, 71);
            this.txtCveSat.MaxLength = 3;
            this.txtCveSat.Name = "txtCveSat";
            this.txtCveSat.Size = new System.Drawing.Size(26, 20);
            this.txtCveSat.TabIndex = 4;
            this.ToolTip1.SetToolTip(this.txtCveSat, "Clic derecho para consultar catálogo de bancos SAT");
            // 
            // cmsConBanSat
            // 
            this.cmsConBanSat.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cmsBancosSat});
            this.cmsConBanSat.Name = "cmsConBanSat";
            this.cmsConBanSat.Size = new System.Drawing.Size(191, 26);
            // 
            // cmsBancosSat
            // 
            this.cmsBancosSat.Name = "cmsBancosSat";
            this.cmsBancosSat.Size = new System.Drawing.Size(190, 22);
            this.cmsBancosSat.Text = "&Consultar Bancos SAT";
            // 
            // txtCtaBan
            // 
            this.txtCtaBan.Location = new System.Drawing.Point(318, 71);
            this.txtCtaBan.MaxLength = 20;
            this.txtCtaBan.Name = "txtCtaBan";
            this.txtCtaBan.Size = new System.Drawing.Size(122, 20);
            this.txtCtaBan.TabIndex = 5;
            this.ToolTip1.SetToolTip(this.txtCtaBan, "Cuenta bancaria para transferencias");
            // 
            // Label36
            // 
            this.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label36.ImageAlign = System.Drawing.ContentAlignment.TopLeft;
            this.Label36.Location = new System.Drawing.Point(8, 71);
            this.Label36.Name = "Label36";
            this.Label36.Size = new System.Drawing.Size(65, 20);
            this.Label36.TabIndex = 85;
            this.Label36.Text = "Banco Sat";
            this.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.ToolTip1.SetToolTip(this.Label36, "Banco SAT para transferencias");
            // 
            // chkEnvEma
            // 
            this.chkEnvEma.AutoSize = true;
            this.chkEnvEma.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.chkEnvEma.Location = new System.Drawing.Point(765, 417);
            this.chkEnvEma.Name = "chkEnvEma";
            this.chkEnvEma.Size = new System.Drawing.Size(89, 17);
            this.chkEnvEma.TabIndex = 147;
            this.chkEnvEma.Text = "Enviar correo";
            this.ToolTip1.SetToolTip(this.chkEnvEma, "Incluir para enviar correo electrónico");
            this.chkEnvEma.UseVisualStyleBackColor = true;
            // 
            // cmnuGpo
            // 
            this.cmnuGpo.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuConGpo,
            this.mnuAltGpo});
            // 
            // mnuConGpo
            // 
            this.mnuConGpo.Index = 0;
            this.mnuConGpo.Text = "Consultar grupos";
            // 
            // mnuAltGpo
            // 
            this.mnuAltGpo.Index = 1;
            this.mnuAltGpo.Text = "Alta de grupos";
            // 
            // tbaPrincipal
            // 
            this.tbaPrincipal.Buttons.AddRange(new System.Windows.Forms.ToolBarButton[] {
            this.ToolBarButton2,
            this.ttbaSep1,
            this.btbaConsultarClientes,
            this.ToolBarButton5,
            this.Seleccion,
            this.ToolBarButton1,
            this.ToolBarButton6,
            this.ToolBarButton7,
            this.ToolBarButton8,
            this.ToolBarButton9,
            this.Grabar,
            this.ToolBarButton11,
            this.Cancelar,
            this.ToolBarButton13,
            this.Borrar,
            this.ToolBarButton3,
            this.ToolBarButton4,
            this.ToolBarButton10,
            this.Limpiar,
            this.ToolBarButton12,
            this.Sat,
            this.ToolBarButton14,
            this.Pdf});
            this.tbaPrincipal.DropDownArrows = true;
            this.tbaPrincipal.ImageList = this.imlToolBar;
            this.tbaPrincipal.Location = new System.Drawing.Point(0, 0);
            this.tbaPrincipal.Name = "tbaPrincipal";
            this.tbaPrincipal.ShowToolTips = true;
            this.tbaPrincipal.Size = new System.Drawing.Size(920, 28);
            this.tbaPrincipal.TabIndex = 30;
            // 
            // ToolBarButton2
            // 
            this.ToolBarButton2.Name = "ToolBarButton2";
            this.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // ttbaSep1
            // 
            this.ttbaSep1.Name = "ttbaSep1";
            this.ttbaSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // btbaConsultarClientes
            // 
            this.btbaConsultarClientes.ImageIndex = 0;
            this.btbaConsultarClientes.Name = "btbaConsultarClientes";
            this.btbaConsultarClientes.ToolTipText = "Consultar clientes";
            // 
            // ToolBarButton5
            // 
            this.ToolBarButton5.Name = "ToolBarButton5";
            this.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // Seleccion
            // 
            this.Seleccion.ImageIndex = 10;
            this.Seleccion.Name = "Seleccion";
            this.Seleccion.ToolTipText = "Asignar selección (mas de 10)";
            // 
            // ToolBarButton1
            // 
            this.ToolBarButton1.Name = "ToolBarButton1";
            this.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // ToolBarButton6
            // 
            this.ToolBarButton6.Name = "ToolBarButton6";
            this.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // ToolBarButton7
            // 
            this.ToolBarButton7.Name = "ToolBarButton7";
            this.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // ToolBarButton8
            // 
            this.ToolBarButton8.Name = "ToolBarButton8";
            this.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // ToolBarButton9
            // 
            this.ToolBarButton9.Name = "ToolBarButton9";
            this.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // Grabar
            // 
            this.Grabar.ImageIndex = 5;
            this.Grabar.Name = "Grabar";
            this.Grabar.ToolTipText = "Grabar";
            // 
            // ToolBarButton11
            // 
            this.ToolBarButton11.Name = "ToolBarButton11";
            this.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // Cancelar
            // 
            this.Cancelar.ImageIndex = 6;
            this.Cancelar.Name = "Cancelar";
            this.Cancelar.ToolTipText = "Cancelar";
            // 
            // ToolBarButton13
            // 
            this.ToolBarButton13.Name = "ToolBarButton13";
            this.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // Borrar
            // 
            this.Borrar.ImageIndex = 7;
            this.Borrar.Name = "Borrar";
            this.Borrar.ToolTipText = "Borrar";
            // 
            // ToolBarButton3
            // 
            this.ToolBarButton3.Name = "ToolBarButton3";
            this.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // ToolBarButton4
            // 
            this.ToolBarButton4.Name = "ToolBarButton4";
            this.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // ToolBarButton10
            // 
            this.ToolBarButton10.Name = "ToolBarButton10";
            this.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // Limpiar
            // 
            this.Limpiar.ImageIndex = 11;
            this.Limpiar.Name = "Limpiar";
            this.Limpiar.ToolTipText = "Borrar cuenta contable";
            // 
            // ToolBarButton12
            // 
            this.ToolBarButton12.Name = "ToolBarButton12";
            this.ToolBarButton12.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // Sat
            // 
            this.Sat.ImageIndex = 13;
            this.Sat.Name = "Sat";
            this.Sat.ToolTipText = "Portal del SAT";
            // 
            // ToolBarButton14
            // 
            this.ToolBarButton14.Name = "ToolBarButton14";
            this.ToolBarButton14.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // Pdf
            // 
            this.Pdf.ImageIndex = 14;
            this.Pdf.Name = "Pdf";
            this.Pdf.ToolTipText = "Ayuda.  Como verificar Rfc en SAT";
            // 
            // imlToolBar
            // 
            this.imlToolBar.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imlToolBar.ImageStream")));
            this.imlToolBar.TransparentColor = System.Drawing.Color.Transparent;
            this.imlToolBar.Images.SetKeyName(0, "");
            this.imlToolBar.Images.SetKeyName(1, "");
            this.imlToolBar.Images.SetKeyName(2, "");
            this.imlToolBar.Images.SetKeyName(3, "");
            this.imlToolBar.Images.SetKeyName(4, "");
            this.imlToolBar.Images.SetKeyName(5, "");
            this.imlToolBar.Images.SetKeyName(6, "");
            this.imlToolBar.Images.SetKeyName(7, "");
            this.imlToolBar.Images.SetKeyName(8, "");
            this.imlToolBar.Images.SetKeyName(9, "");
            this.imlToolBar.Images.SetKeyName(10, "");
            this.imlToolBar.Images.SetKeyName(11, "");
            this.imlToolBar.Images.SetKeyName(12, "Sat.gif");
            this.imlToolBar.Images.SetKeyName(13, "Sat.ico");
            this.imlToolBar.Images.SetKeyName(14, "pdf_review.gif");
            // 
            // ErrorProv
            // 
            this.ErrorProv.ContainerControl = this;
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.chkRfc);
            this.GroupBox1.Controls.Add(this.txtMun);
            this.GroupBox1.Controls.Add(this.Label29);
            this.GroupBox1.Controls.Add(this.txtNum);
            this.GroupBox1.Controls.Add(this.Label28);
            this.GroupBox1.Controls.Add(this.Label27);
            this.GroupBox1.Controls.Add(this.txtNomCom);
            this.GroupBox1.Controls.Add(this.txtNom);
            this.GroupBox1.Controls.Add(this.txtRfc);
            this.GroupBox1.Controls.Add(this.Label5);
            this.GroupBox1.Controls.Add(this.txtCli);
            this.GroupBox1.Controls.Add(this.Label25);
            this.GroupBox1.Controls.Add(this.Label24);
            this.GroupBox1.Controls.Add(this.txtDom);
            this.GroupBox1.Controls.Add(this.txtCol);
            this.GroupBox1.Controls.Add(this.Label23);
            this.GroupBox1.Controls.Add(this.Label21);
            this.GroupBox1.Controls.Add(this.txtCiu);
            this.GroupBox1.Controls.Add(this.lblCiu);
            this.GroupBox1.Controls.Add(this.txtCp);
            this.GroupBox1.Controls.Add(this.Label20);
            this.GroupBox1.Controls.Add(this.Label26);
            this.GroupBox1.Location = new System.Drawing.Point(8, 32);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(448, 170);
            this.GroupBox1.TabIndex = 0;
            this.GroupBox1.TabStop = false;
            // 
            // GroupBox5
            // 
            this.GroupBox5.Controls.Add(this.lblCveSat);
            this.GroupBox5.Controls.Add(this.Label34);
            this.GroupBox5.Controls.Add(this.txtCveSat);
            this.GroupBox5.Controls.Add(this.txtCtaBan);
            this.GroupBox5.Controls.Add(this.Label36);
            this.GroupBox5.Controls.Add(this.Label30);
            this.GroupBox5.Controls.Add(this.txtCC);
            this.GroupBox5.Controls.Add(this.Label2);
            this.GroupBox5.Controls.Add(this.txtTel);
            this.GroupBox5.Controls.Add(this.Label4);
            this.GroupBox5.Controls.Add(this.txtFax);
            this.GroupBox5.Controls.Add(this.Label3);
            this.GroupBox5.Controls.Add(this.txtEma);
            this.GroupBox5.Location = new System.Drawing.Point(8, 204);
            this.GroupBox5.Name = "GroupBox5";
            this.GroupBox5.Size = new System.Drawing.Size(448, 107);
            this.GroupBox5.TabIndex = 1;
            this.GroupBox5.TabStop = false;
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.txtCorp);
            this.GroupBox2.Controls.Add(this.Label32);
            this.GroupBox2.Controls.Add(this.lblCorp);
            this.GroupBox2.Controls.Add(this.txtDias);
            this.GroupBox2.Controls.Add(this.Label11);
            this.GroupBox2.Controls.Add(this.txtCre);
            this.GroupBox2.Controls.Add(this.Label19);
            this.GroupBox2.Controls.Add(this.Label14);
            this.GroupBox2.Controls.Add(this.txtDsc);
            this.GroupBox2.Controls.Add(this.Label15);
            this.GroupBox2.Controls.Add(this.Label7);
            this.GroupBox2.Controls.Add(this.txtFol);
            this.GroupBox2.Controls.Add(this.cmbPre);
            this.GroupBox2.Controls.Add(this.Label18);
            this.GroupBox2.Controls.Add(this.Label8);
            this.GroupBox2.Controls.Add(this.txtCur);
            this.GroupBox2.Location = new System.Drawing.Point(8, 303);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(448, 96);
            this.GroupBox2.TabIndex = 2;
            this.GroupBox2.TabStop = false;
            // 
            // Label11
            // 
            this.Label11.Location = new System.Drawing.Point(376, 35);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(16, 16);
            this.Label11.TabIndex = 72;
            this.Label11.Text = "%";
            // 
            // GroupBox6
            // 
            this.GroupBox6.Controls.Add(this.lblGpo);
            this.GroupBox6.Controls.Add(this.txtGpo);
            this.GroupBox6.Controls.Add(this.Label1);
            this.GroupBox6.Controls.Add(this.Label17);
            this.GroupBox6.Controls.Add(this.fraSel);
            this.GroupBox6.Controls.Add(this.Label6);
            this.GroupBox6.Controls.Add(this.grdSel);
            this.GroupBox6.Location = new System.Drawing.Point(464, 82);
            this.GroupBox6.Name = "GroupBox6";
            this.GroupBox6.Size = new System.Drawing.Size(448, 120);
            this.GroupBox6.TabIndex = 4;
            this.GroupBox6.TabStop = false;
            // 
            // fraSel
            // 
            this.fraSel.Controls.Add(this.CheckBox10);
            this.fraSel.Controls.Add(this.CheckBox9);
            this.fraSel.Controls.Add(this.CheckBox8);
            this.fraSel.Controls.Add(this.CheckBox7);
            this.fraSel.Controls.Add(this.CheckBox6);
            this.fraSel.Controls.Add(this.CheckBox5);
            this.fraSel.Controls.Add(this.CheckBox4);
            this.fraSel.Controls.Add(this.CheckBox3);
            this.fraSel.Controls.Add(this.CheckBox2);
            this.fraSel.Controls.Add(this.CheckBox1);
            this.fraSel.Location = new System.Drawing.Point(8, 80);
            this.fraSel.Name = "fraSel";
            this.fraSel.Size = new System.Drawing.Size(176, 32);
            this.fraSel.TabIndex = 11;
            this.fraSel.TabStop = false;
            // 
            // Label6
            // 
            this.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label6.Location = new System.Drawing.Point(8, 64);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(176, 16);
            this.Label6.TabIndex = 85;
            this.Label6.Text = "   1   2    3   4   5    6   7   8    9  10";
            // 
            // grdSel
            // 
            this.grdSel.CaptionForeColor = System.Drawing.Color.White;
            this.grdSel.CaptionVisible = false;
            this.grdSel.DataMember = "";
            this.grdSel.HeaderForeColor = System.Drawing.SystemColors.ControlText;
            this.grdSel.Location = new System.Drawing.Point(192, 16);
            this.grdSel.Name = "grdSel";
            this.grdSel.ReadOnly = true;
            this.grdSel.SelectionBackColor = System.Drawing.SystemColors.ActiveBorder;
            this.grdSel.Size = new System.Drawing.Size(248, 96);
            this.grdSel.TabIndex = 86;
            this.grdSel.TableStyles.AddRange(new System.Windows.Forms.DataGridTableStyle[] {
            this.DataGridTableStyle1});
            // 
            // DataGridTableStyle1
            // 
            this.DataGridTableStyle1.DataGrid = this.grdSel;
            this.DataGridTableStyle1.GridColumnStyles.AddRange(new System.Windows.Forms.DataGridColumnStyle[] {
            this.xCve,
            this.xDes});
            this.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText;
            this.DataGridTableStyle1.MappingName = "grdSel";
            this.DataGridTableStyle1.ReadOnly = true;
            // 
            // xCve
            // 
            this.xCve.Alignment = System.Windows.Forms.HorizontalAlignment.Center;
            this.xCve.Format = "";
            this.xCve.FormatInfo = null;
            this.xCve.HeaderText = "Clave";
            this.xCve.MappingName = "aCve";
            this.xCve.NullText = "";
            this.xCve.ReadOnly = true;
            this.xCve.Width = 40;
            // 
            // xDes
            // 
            this.xDes.Format = "";
            this.xDes.FormatInfo = null;
            this.xDes.HeaderText = "          Selección";
            this.xDes.MappingName = "aDes";
            this.xDes.NullText = "";
            this.xDes.ReadOnly = true;
            this.xDes.Width = 150;
            // 
            // fraCtaContab
            // 
            this.fraCtaContab.Controls.Add(this.fraCta2);
            this.fraCtaContab.Controls.Add(this.fraCta);
            this.fraCtaContab.Location = new System.Drawing.Point(464, 204);
            this.fraCtaContab.Name = "fraCtaContab";
            this.fraCtaContab.Size = new System.Drawing.Size(448, 96);
            this.fraCtaContab.TabIndex = 7;
            this.fraCtaContab.TabStop = false;
            // 
            // fraCta2
            // 
            this.fraCta2.Controls.Add(this.lblSub3);
            this.fraCta2.Controls.Add(this.lblSub2);
            this.fraCta2.Controls.Add(this.lblSub1);
            this.fraCta2.Controls.Add(this.lblMayor);
            this.fraCta2.Controls.Add(this.Label9);
            this.fraCta2.Location = new System.Drawing.Point(168, 8);
            this.fraCta2.Name = "fraCta2";
            this.fraCta2.Size = new System.Drawing.Size(272, 80);
            this.fraCta2.TabIndex = 64;
            this.fraCta2.TabStop = false;
            // 
            // Label9
            // 
            this.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label9.Location = new System.Drawing.Point(8, 8);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(256, 67);
            this.Label9.TabIndex = 57;
            // 
            // fraCta
            // 
            this.fraCta.Controls.Add(this.Label10);
            this.fraCta.Controls.Add(this.fraCuenta);
            this.fraCta.Location = new System.Drawing.Point(8, 8);
            this.fraCta.Name = "fraCta";
            this.fraCta.Size = new System.Drawing.Size(160, 56);
            this.fraCta.TabIndex = 5;
            this.fraCta.TabStop = false;
            // 
            // Label10
            // 
            this.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label10.Location = new System.Drawing.Point(8, 8);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(144, 16);
            this.Label10.TabIndex = 63;
            this.Label10.Text = "Cuenta Contable";
            this.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // fraCuenta
            // 
            this.fraCuenta.Controls.Add(this.txtCc1);
            this.fraCuenta.Controls.Add(this.txtCc4);
            this.fraCuenta.Controls.Add(this.txtCc3);
            this.fraCuenta.Controls.Add(this.txtCc2);
            this.fraCuenta.Location = new System.Drawing.Point(8, 19);
            this.fraCuenta.Name = "fraCuenta";
            this.fraCuenta.Size = new System.Drawing.Size(144, 32);
            this.fraCuenta.TabIndex = 8;
            this.fraCuenta.TabStop = false;
            // 
            // fraCtaContabx
            // 
            this.fraCtaContabx.Controls.Add(this.fraCom2);
            this.fraCtaContabx.Controls.Add(this.fraCom);
            this.fraCtaContabx.Location = new System.Drawing.Point(464, 303);
            this.fraCtaContabx.Name = "fraCtaContabx";
            this.fraCtaContabx.Size = new System.Drawing.Size(448, 96);
            this.fraCtaContabx.TabIndex = 6;
            this.fraCtaContabx.TabStop = false;
            // 
            // fraCom2
            // 
            this.fraCom2.Controls.Add(this.lblSub3x);
            this.fraCom2.Controls.Add(this.lblSub2x);
            this.fraCom2.Controls.Add(this.lblSub1x);
            this.fraCom2.Controls.Add(this.lblMayorx);
            this.fraCom2.Controls.Add(this.Label13);
            this.fraCom2.Location = new System.Drawing.Point(168, 8);
            this.fraCom2.Name = "fraCom2";
            this.fraCom2.Size = new System.Drawing.Size(272, 80);
            this.fraCom2.TabIndex = 67;
            this.fraCom2.TabStop = false;
            // 
            // Label13
            // 
            this.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label13.Location = new System.Drawing.Point(8, 8);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(256, 67);
            this.Label13.TabIndex = 57;
            // 
            // fraCom
            // 
            this.fraCom.Controls.Add(this.Label16);
            this.fraCom.Controls.Add(this.fraCuentaX);
            this.fraCom.Location = new System.Drawing.Point(8, 8);
            this.fraCom.Name = "fraCom";
            this.fraCom.Size = new System.Drawing.Size(160, 56);
            this.fraCom.TabIndex = 10;
            this.fraCom.TabStop = false;
            // 
            // Label16
            // 
            this.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label16.Location = new System.Drawing.Point(8, 8);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(144, 16);
            this.Label16.TabIndex = 63;
            this.Label16.Text = "Complementaria Dólares";
            this.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // fraCuentaX
            // 
            this.fraCuentaX.Controls.Add(this.txtCc1x);
            this.fraCuentaX.Controls.Add(this.txtcc4x);
            this.fraCuentaX.Controls.Add(this.txtcc3x);
            this.fraCuentaX.Controls.Add(this.txtcc2x);
            this.fraCuentaX.Location = new System.Drawing.Point(8, 19);
            this.fraCuentaX.Name = "fraCuentaX";
            this.fraCuentaX.Size = new System.Drawing.Size(144, 32);
            this.fraCuentaX.TabIndex = 0;
            this.fraCuentaX.TabStop = false;
            // 
            // GroupBox7
            // 
            this.GroupBox7.Controls.Add(this.Label22);
            this.GroupBox7.Controls.Add(this.Label12);
            this.GroupBox7.Controls.Add(this.lblZon);
            this.GroupBox7.Controls.Add(this.txtZon);
            this.GroupBox7.Location = new System.Drawing.Point(464, 32);
            this.GroupBox7.Name = "GroupBox7";
            this.GroupBox7.Size = new System.Drawing.Size(448, 48);
            this.GroupBox7.TabIndex = 3;
            this.GroupBox7.TabStop = false;
            // 
            // GroupBox3
            // 
            this.GroupBox3.Controls.Add(this.Label31);
            this.GroupBox3.Controls.Add(this.txtCtaPag);
            this.GroupBox3.Controls.Add(this.cmbMetPag);
            this.GroupBox3.Controls.Add(this.Label33);
            this.GroupBox3.Controls.Add(this.cmbForPag);
            this.GroupBox3.Controls.Add(this.Label35);
            this.GroupBox3.Location = new System.Drawing.Point(8, 405);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(751, 33);
            this.GroupBox3.TabIndex = 7;
            this.GroupBox3.TabStop = false;
            // 
            // frmcxc_AltaClientes
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(920, 491);
            this.Controls.Add(this.chkEnvEma);
            this.Controls.Add(this.GroupBox3);
            this.Controls.Add(this.GroupBox7);
            this.Controls.Add(this.fraCtaContabx);
            this.Controls.Add(this.GroupBox6);
            this.Controls.Add(this.fraCtaContab);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.GroupBox5);
            this.Controls.Add(this.GroupBox2);
            this.Controls.Add(this.tbaPrincipal);
            this.Controls.Add(this.lblMsgBD);
            this.Controls.Add(this.PicLogo);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmcxc_AltaClientes";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Sistema de Cuentas por Cobrar - Alta de Clientes";
            ((System.ComponentModel.ISupportInitialize)(this.PicLogo)).EndInit();
            this.cmsRfc.ResumeLayout(false);
            this.cmsCorp.ResumeLayout(false);
            this.cmsGpo.ResumeLayout(false);
            this.cmsConBanSat.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ErrorProv)).EndInit();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.GroupBox5.ResumeLayout(false);
            this.GroupBox5.PerformLayout();
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.GroupBox6.ResumeLayout(false);
            this.GroupBox6.PerformLayout();
            this.fraSel.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdSel)).EndInit();
            this.fraCtaContab.ResumeLayout(false);
            this.fraCta2.ResumeLayout(false);
            this.fraCta2.PerformLayout();
            this.fraCta.ResumeLayout(false);
            this.fraCuenta.ResumeLayout(false);
            this.fraCuenta.PerformLayout();
            this.fraCtaContabx.ResumeLayout(false);
            this.fraCom2.ResumeLayout(false);
            this.fraCom2.PerformLayout();
            this.fraCom.ResumeLayout(false);
            this.fraCuentaX.ResumeLayout(false);
            this.fraCuentaX.PerformLayout();
            this.GroupBox7.ResumeLayout(false);
            this.GroupBox7.PerformLayout();
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox3.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
		}
	}
	
}
