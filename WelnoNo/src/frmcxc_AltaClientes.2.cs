/*
 * Handles the save, cancel, delete and key-entry steps of a client maintenance form whose records
 * live in the OpeCli table. Saving validates the form, optionally cleans and checks the RFC,
 * resolves two accounting accounts when staCnx is "1", and parses the numeric fields with zero
 * fallbacks. It then builds an UPDATE when bolExisteRegistro is true or an INSERT otherwise. Each
 * write places its SQL in strDatos and on a dapClientes command, calls Actualiza_datos, then sets
 * Module1.strTipo and Module1.strActividad before Registra_seguridad. bolExisteRegistro is read
 * after Leer_Cli runs in Proceso_claveCliente, so that step decides whether a later save updates
 * or inserts.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;

namespace WelnoNo
{
	public partial class frmcxc_AltaClientes
    {		
		// -----------------------------
		//  ( GRABAR )
		// -----------------------------
		private void Proceso_grabar()
		{
			// A failed ValidaCampos returns with the form untouched so the user can correct it;
			// none of the early returns in this method clear fields or disable controls.
			if (!ValidaCampos()) { return; }
			// Concatenating with null turns the text into a string before trimming.
			// Module1.mCliRfc is set here even when RFC validation is skipped below, so it always
			// holds the RFC used for this save.
			Module1.mCliRfc = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim();
			// When chkRfc is checked, Elimina_Espacios and Validar_Rfc are skipped and the RFC is
			// stored as typed. The audit text later marks such saves with NoValRfc.
			if (chkRfc.Checked == false) {
				strRfc = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim();
				// strRfc is filled first and read back afterwards because Elimina_Espacios works
				// on that field. The cleaned value is copied into txtRfc, and mCliRfc is refreshed
				// to match it.
				Elimina_Espacios();
				txtRfc.Text = strRfc;
				Module1.mCliRfc = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim();
				// A rejected RFC stops the save before any account lookup or SQL is built.
				if (!Validar_Rfc())
				{
					return;
				}
			}
			// Asignar_VecSel runs before the SQL is built because both statements read
			// Module1.modVecSel for the selection column.
			Asignar_VecSel();
			// Both account checks report their results through strCtaContab and strDesc. Each
			// result is therefore copied aside before the next call overwrites it, and a failure
			// moves focus to the matching account field.
			if ((staCnx == "1")) {
				if (!ValidaCtaContab()) {
					txtCc1.Focus();
					return;
				}
				// This saves the first account and its description, because ValidaCtaContabX
				// writes the same two fields.
				strCtaContabX = strCtaContab;
				strDescContab = strDesc;
				if (!ValidaCtaContabX()) {
					this.txtCc1x.Focus();
					return;
				}
				// The second lookup's result becomes the complementary account, and strCtaContab
				// is restored to the first account. The first account ends up in OpeCli_Cta and
				// the second in OpeCli_Ct2.
				strCtaComp = strCtaContab;
				strDescComp = strDesc;
				strCtaContab = strCtaContabX;
			}
			else
			{
				// Without staCnx "1", all four account columns are written as empty strings.
				strCtaContab = "";
				strDescContab = "";
				strCtaComp = "";
				strDescComp = "";
			}
			// Each description longer than 100 characters is cut to its first 100 (Mid is
			// 1-based); for example, a 130-character name keeps characters 1 through 100. Shorter
			// or empty values pass through unchanged.
			if (staCnx == "1") {
				strDescX = strDescContab;
				if (Strings.Len(strDescX) > 100) {
					strDescX = Strings.Mid(strDescX, 1, 100);
				}
				strDescContab = strDescX;
				strDescX = strDescComp;
				if (Strings.Len(strDescX) > 100) {
					strDescX = Strings.Mid(strDescX, 1, 100);
				}
				strDescComp = strDescX;
			}
			try {
				// A blank or non-numeric txtDias makes the conversion throw, and intDias falls
				// back to 0. The next two blocks give decCre and decDsc the same 0 default, so
				// these fields never stop a save.
				intDias = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(txtDias.Text);
			} catch (Exception ex) {
				ProjectData.SetProjectError(ex);
				intDias = 0;
				ProjectData.ClearProjectError();
			}
			try {
				decCre = Microsoft.VisualBasic.CompilerServices.Conversions.ToDecimal(txtCre.Text);
			} catch (Exception ex) {
				ProjectData.SetProjectError(ex);
				decCre = 0;
				ProjectData.ClearProjectError();
			}
			try {
				decDsc = Microsoft.VisualBasic.CompilerServices.Conversions.ToDecimal(txtDsc.Text);
			} catch (Exception ex) {
				ProjectData.SetProjectError(ex);
				decDsc = 0;
				ProjectData.ClearProjectError();
			}
			// The trimmed client key is the WHERE value for the UPDATE and the first value of the
			// INSERT.
			strClave = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCli.Text, null)).Trim();
			try {
				strCtaPag = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCtaPag.Text, null)).Trim();
			} catch (Exception ex) {
				ProjectData.SetProjectError(ex);
				strCtaPag = "";
				ProjectData.ClearProjectError();
			}
			// The e-mail flag is stored as the text "1" or "0".
			if (chkEnvEma.Checked == false) {
				strEnvEma = "0";
			}
			else {
				strEnvEma = "1";
			}
			try {
				// bolExisteRegistro, left by the key lookup, chooses between modifying the
				// existing row and inserting a new one.
				if (bolExisteRegistro == true) {
					// --------------
					// Modificacion
					// --------------
					strClientes = "UPDATE OpeCli SET OpeCli_Rfc = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim()) + " ,OpeCli_Nom = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNom.Text, null)).Trim()) + " ,OpeCli_Dom = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtDom.Text, null)).Trim()) + " ,OpeCli_Col = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCol.Text, null)).Trim()) + " ,OpeCli_Ciu = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCiu.Text, null)).Trim()) + " ,OpeCli_Cp = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCp.Text, null)).Trim()) + " ,OpeCli_Tel = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtTel.Text, null)).Trim()) + " ,OpeCli_Fax = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtFax.Text, null)).Trim()) + " ,OpeCli_Ema = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtEma.Text, null)).Trim()) + " ,OpeCli_Fol = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtFol.Text, null)).Trim()) + " ,OpeCli_Cur = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCur.Text, null)).Trim()) + " ,OpeCli_Gpo = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtGpo.Text, null)).Trim()) + " ,OpeCli_Sel = " + PreparaStr(Module1.modVecSel) + " ,OpeCli_Cta = " + PreparaStr(strCtaContab) + " ,OpeCli_CtaNom = " + PreparaStr(strDescContab) + " ,OpeCli_Ct2 = " + PreparaStr(strCtaComp) + " ,OpeCli_Ct2Nom = " + PreparaStr(strDescComp) + " ,OpeCli_TabPre = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(cmbPre.SelectedIndex)) + " ,OpeCli_Dsc = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(decDsc)) + " ,OpeCli_Dia = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(intDias)) + " ,OpeCli_Cre = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(decCre)) + " ,OpeCli_Zon = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtZon.Text, null)).Trim()) + " ,OpeCli_NomCom = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNomCom.Text, null)).Trim()) + " ,OpeCli_Num = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNum.Text, null)).Trim()) + " ,OpeCli_Mun = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtMun.Text, null)).Trim()) + " ,OpeCli_CC = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCC.Text, null)).Trim()) + " ,OpeCli_Fam = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCorp.Text, null)).Trim()) + " ,OpeCli_RegFis = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(0)) + " ,OpeCli_ForPag = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(cmbForPag.SelectedIndex)) + " ,OpeCli_MetPag = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(cmbMetPag.SelectedIndex)) + " ,OpeCli_CtaPag = " + PreparaStr(strCtaPag) + " ,OpeCli_BcoSat = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCveSat.Text, null)).Trim()) + " ,OpeCli_CtaBanSat = " + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCtaBan.Text, null)).Trim()) + " ,OpeCli_EnvEma = " + PreparaStr(strEnvEma) + " WHERE OpeCli_Cve = " + PreparaStr(strClave);
						// Each editable column is set from the trimmed control text. The combo
						// columns store SelectedIndex positions rather than item text, and
						// OpeCli_RegFis is always written as 0. The statement is placed on
						// UpdateCommand and in strDatos before Actualiza_datos is called.
						dapClientes.UpdateCommand = new SqlCommand(strClientes, cnnBDOpe);
					strDatos = strClientes;
					Actualiza_datos();
					// "M" marks a modification for the security record; the insert uses "A" and
					// the delete uses "B".
					Module1.strTipo = "M";
					// Grabar Seguridad
					if (chkRfc.Checked == true) {
						// txtCli is not trimmed in the audit text, unlike the RFC and the name. An
						// example result is "Modificación: Cliente: NoValRfc 15 RFC Name".
						Module1.strActividad = "Modificación: Cliente: " + "NoValRfc " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCli.Text, null)) + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim() + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNom.Text, null)).Trim();
					}
					else {
						Module1.strActividad = "Modificación: Cliente: " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCli.Text, null)) + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim() + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNom.Text, null)).Trim();
					}
					// strTipo and strActividad are both set before this call, so the security
					// record describes this change.
					Registra_seguridad();
					Interaction.Beep();
				} else {
					// -----------
					// Alta
					// -----------
					strTipTer = "";
					// The INSERT lists no columns, so values go in table column order. strTipTer
					// and strTipOpe fill two positions after the selection vector that the UPDATE
					// never sets, and they are always empty strings here.
					strTipOpe = "";
					strClientes = "INSERT INTO OpeCli VALUES (" + PreparaStr(strClave) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNom.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtDom.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCol.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCiu.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCp.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtTel.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtFax.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtEma.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtFol.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCur.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtGpo.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(Module1.modVecSel, null)).Trim()) + "," + PreparaStr(strTipTer) + "," + PreparaStr(strTipOpe) + "," + PreparaStr(strCtaContab) + "," + PreparaStr(strDescContab) + "," + PreparaStr(strCtaComp) + "," + PreparaStr(strDescComp) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(cmbPre.SelectedIndex)) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(decDsc)) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(intDias)) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(decCre)) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtZon.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNomCom.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNum.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtMun.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCC.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCorp.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(0)) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(cmbForPag.SelectedIndex)) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(cmbMetPag.SelectedIndex)) + "," + PreparaStr(strCtaPag) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCveSat.Text, null)).Trim()) + "," + PreparaStr(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCtaBan.Text, null)).Trim()) + "," + PreparaStr(strEnvEma) + ")";
						// The statement is placed on InsertCommand and in strDatos before
						// Actualiza_datos, mirroring the update branch.
						dapClientes.InsertCommand = new SqlCommand(strClientes, cnnBDOpe);
					strDatos = strClientes;
					Actualiza_datos();
					// strChkRfc is set to "1" only on an insert with the box checked; nothing in
					// this method sets it otherwise.
					if (chkRfc.Checked == true) {
						strChkRfc = "1";
					}
					Module1.strTipo = "A";
					// Grabar Seguridad
					if (chkRfc.Checked == true) {
						Module1.strActividad = "Alta: Cliente: " + "NoValRfc " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCli.Text, null)) + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim() + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNom.Text, null)).Trim();
					}
					else {
						Module1.strActividad = "Alta: Cliente: " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCli.Text, null)) + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim() + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNom.Text, null)).Trim();
					}
					Registra_seguridad();
					Interaction.Beep();
				}
			} catch (Exception ex) {
				// An exception from building the SQL, Actualiza_datos or Registra_seguridad is
				// shown using the Err number and description. The form is still reset afterwards,
				// so typed values are gone after a failed save.
				ProjectData.SetProjectError(ex);
				MessageBox.Show("Error al grabar cliente: " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Information.Err().Number) + " " + Information.Err().Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
				ProjectData.ClearProjectError();
			} finally {
				// dapClientes is disposed whether the write succeeded or failed.
				dapClientes.Dispose();
			}
			// After success or failure, the fields are cleared, the controls are disabled, and
			// only the key field is enabled for the next client.
			Inicializar_camposTxt();
			ActivarInactivar_controles(false);
			txtCli.Enabled = true;
			txtCli.Focus();
		}

		// -----------------------------
		//  ( CANCELAR )
		// -----------------------------
		private void Proceso_cancelar()
		{
			// Cancel writes nothing; it resets the form the same way a finished save does.
			Inicializar_camposTxt();
			ActivarInactivar_controles(false);
			txtCli.Enabled = true;
			txtCli.Focus();
		}
		
		// -----------------------------
		//  ( ELIMINAR )
		// -----------------------------
		private void Proceso_borrar()
		{
			// intMensaje is set before Exhibe_mensaje, and the user's answer is then read from
			// Respuesta.
			intMensaje = 1;
			Exhibe_mensaje();
			// Respuesta is compared as an object with binary text comparison. Any answer other
			// than Yes skips the delete and goes straight to the reset.
			if (Operators.ConditionalCompareObjectEqual(Respuesta, Microsoft.VisualBasic.MsgBoxResult.Yes, false)) {
				try {
					// The key here is the untrimmed txtCli text, whereas saving uses the trimmed
					// strClave.
					strClientes = "DELETE OpeCli WHERE OpeCli_Cve = " + PreparaStr(txtCli.Text);
						dapClientes.DeleteCommand = new SqlCommand(strClientes, cnnBDOpe);
						strDatos = strClientes;
					Actualiza_datos();
					dapClientes.Dispose();
					// "B" marks a deletion, and the audit text follows the same NoValRfc rule as
					// the other actions.
					Module1.strTipo = "B";
					// Grabar Seguridad
					if (chkRfc.Checked == true) {
						Module1.strActividad = "Baja: Cliente: " + "NoValRfc " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCli.Text, null)) + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim() + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNom.Text, null)).Trim();
					}
					else {
						Module1.strActividad = "Baja: Cliente: " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtCli.Text, null)) + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtRfc.Text, null)).Trim() + " " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Operators.ConcatenateObject(txtNom.Text, null)).Trim();
					}
					Registra_seguridad();
					Interaction.Beep();
				} catch (Exception ex) {
					ProjectData.SetProjectError(ex);
					MessageBox.Show("Error al borrar cliente: " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Information.Err().Number) + " " + Information.Err().Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
					ProjectData.ClearProjectError();
				} finally {
					// The finally block disposes dapClientes again, including when the delete
					// threw before the first disposal.
					dapClientes.Dispose();
				}
			}
			// The form is reset whether or not the delete was confirmed or succeeded.
			Inicializar_camposTxt();
			ActivarInactivar_controles(false);
			txtCli.Enabled = true;
			txtCli.Focus();
		}
		
		// ------------------------------
		// (AL DISPARAR SALIR EN CLAVE)
		// ------------------------------
		private void Proceso_claveCliente()
		{
			// The controls are enabled first, then Leer_Cli looks up the key. bolExisteRegistro
			// afterwards chooses between the loaded payment values and the defaults.
			ActivarInactivar_controles(true);
			Leer_Cli();
			if (bolExisteRegistro == true) {
				// For an existing client, the payment combos and account take intMetPag, intForPag
				// and strCtaPag.
				cmbMetPag.SelectedIndex = intMetPag;
				cmbForPag.SelectedIndex = intForPag;
				txtCtaPag.Text = strCtaPag;
			} else {
				// For a new client, the payment combos take the Module1 defaults, the account is
				// left empty, and e-mail sending starts checked.
				cmbMetPag.SelectedIndex = Module1.mintMetPag;
				cmbForPag.SelectedIndex = Module1.mintForPag;
				txtCtaPag.Text = "";
				chkEnvEma.Checked = true;
			}
			// The grid and the selection controls are refreshed after the record is known, and
			// focus moves to the RFC, which the save validates first.
			Exhibe_grid();
			Habilitar_Sel();
			txtRfc.Focus();
		}
    }
    
}
