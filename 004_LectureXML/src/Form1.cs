/*
 * Reads an employee XML document forward-only, either from a file in the program's folder or from
 * text typed into the form, and writes a report into the result box. Every button handler first
 * asks MyGetXmlReader for a fresh reader built from the current radio choice, then walks it with
 * Read until the end. The detail view labels each node with MyGetNodeType, while the markup view
 * and the full-time filter rebuild tags with MyProcessNode. The salary handler totals basic
 * elements and averages bonus elements, and the full-time handler copies only employee elements
 * whose jobtype attribute is fulltime.
 */
namespace LectureXML
{
	using System;
	using System.IO;
	using System.Threading;
	using System.Xml;
	using System.Drawing;
	using System.Globalization;
	using System.Windows.Forms;
	/// <summary>
	/// Application de lecture de documents XML.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// groupBox1 holds the source choice, a file name or pasted text, and groupBox2 holds the
		/// result box that every handler clears and refills.
		/// </summary>
		private System.Windows.Forms.GroupBox groupBox1;					
		private System.Windows.Forms.GroupBox groupBox2;					
		private System.Windows.Forms.TextBox txtFichier;					
		private System.Windows.Forms.TextBox txtXML;						
		private System.Windows.Forms.TextBox txtResultat;					
		private System.Windows.Forms.RadioButton rbFichier;					
		private System.Windows.Forms.RadioButton rbContenu;				
		private System.Windows.Forms.Button btnDetails;						
		private System.Windows.Forms.Button btnHierarchie;					
		private System.Windows.Forms.Button btnSalaire;					
		private System.Windows.Forms.Button btnCDI;						
		/// <summary>
		/// Conteneur des composants
		/// </summary>
		private System.ComponentModel.Container components = null;
		
		/// <summary>
		/// Principal constructeur de la classe Form1
		/// </summary>
		public Form1()
		{
			//
			// Requis pour Windows Form Designer
			//
			InitializeComponent();
		}
		
		/// <summary>
		/// Libération des ressources utilisées par l'application.
		/// </summary>
		protected override void Dispose( bool disposing)
		{
			// Only managed components are released on an explicit dispose; the base call below
			// runs in both cases.
			if(disposing)
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Code généré par le Concepteur Windows Form
		/// <summary>
		/// Méthode requise pour la prise en charge du concepteur - ne modifiez pas
		/// le contenu de cette méthode avec l'éditeur de code.
		/// </summary>
		private void InitializeComponent()
		{
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.txtXML = new System.Windows.Forms.TextBox();
			this.txtFichier = new System.Windows.Forms.TextBox();
			this.rbContenu = new System.Windows.Forms.RadioButton();
			this.rbFichier = new System.Windows.Forms.RadioButton();
			this.groupBox2 = new System.Windows.Forms.GroupBox();
			this.txtResultat = new System.Windows.Forms.TextBox();
			this.btnDetails = new System.Windows.Forms.Button();
			this.btnHierarchie = new System.Windows.Forms.Button();
			this.btnSalaire = new System.Windows.Forms.Button();
			this.btnCDI = new System.Windows.Forms.Button();
			this.groupBox1.SuspendLayout();
			this.groupBox2.SuspendLayout();
			this.SuspendLayout();
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {
																					this.txtXML,
																					this.txtFichier,
																					this.rbContenu,
																					this.rbFichier});
			this.groupBox1.Location = new System.Drawing.Point(8, 8);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(560, 208);
			this.groupBox1.TabIndex = 0;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Informations sur les Employés";
			// 
			// txtXML
			// 
			this.txtXML.Enabled = false;
			this.txtXML.Location = new System.Drawing.Point(120, 80);
			this.txtXML.Multiline = true;
			this.txtXML.Name = "txtXML";
			this.txtXML.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.txtXML.Size = new System.Drawing.Size(432, 120);
			this.txtXML.TabIndex = 3;
			this.txtXML.Text = "";
			// 
			// txtFichier
			// 
			this.txtFichier.Location = new System.Drawing.Point(120, 40);
			this.txtFichier.Name = "txtFichier";
			this.txtFichier.Size = new System.Drawing.Size(432, 29);
			this.txtFichier.TabIndex = 2;
			this.txtFichier.Text = "Employés.xml";
			// 
			// rbContenu
			// 
			this.rbContenu.Location = new System.Drawing.Point(16, 80);
			this.rbContenu.Name = "rbContenu";
			this.rbContenu.TabIndex = 1;
			this.rbContenu.Text = "Contenu";
			this.rbContenu.CheckedChanged += new System.EventHandler(this.rbContenu_CheckedChanged);
			// 
			// rbFichier
			// 
			this.rbFichier.Checked = true;
			this.rbFichier.Location = new System.Drawing.Point(16, 40);
			this.rbFichier.Name = "rbFichier";
			this.rbFichier.TabIndex = 0;
			this.rbFichier.TabStop = true;
			this.rbFichier.Text = "Fichier";
			this.rbFichier.CheckedChanged += new System.EventHandler(this.rbFichier_CheckedChanged);
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.AddRange(new System.Windows.Forms.Control[] {
																					this.txtResultat});
			this.groupBox2.Location = new System.Drawing.Point(8, 232);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(560, 328);
			this.groupBox2.TabIndex = 1;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Résultat";
			// 
			// txtResultat
			// 
			this.txtResultat.Location = new System.Drawing.Point(16, 32);
			this.txtResultat.Multiline = true;
			this.txtResultat.Name = "txtResultat";
			this.txtResultat.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.txtResultat.Size = new System.Drawing.Size(536, 288);
			this.txtResultat.TabIndex = 0;
			this.txtResultat.Text = "Les résultats seront affichés ici...";
			// 
			// btnDetails
			// 
			this.btnDetails.Location = new System.Drawing.Point(584, 16);
			this.btnDetails.Name = "btnDetails";
			this.btnDetails.Size = new System.Drawing.Size(200, 40);
			this.btnDetails.TabIndex = 2;
			this.btnDetails.Text = "Détails complets";
			this.btnDetails.Click += new System.EventHandler(this.btnDetails_Click);
			// 
			// btnHierarchie
			// 
			this.btnHierarchie.Location = new System.Drawing.Point(584, 69);
			this.btnHierarchie.Name = "btnHierarchie";
			this.btnHierarchie.Size = new System.Drawing.Size(200, 40);
			this.btnHierarchie.TabIndex = 3;
			this.btnHierarchie.Text = "Détails Hiérarchie";
			this.btnHierarchie.Click += new System.EventHandler(this.btnHierarchie_Click);
			// 
			// btnSalaire
			// 
			this.btnSalaire.Location = new System.Drawing.Point(584, 122);
			this.btnSalaire.Name = "btnSalaire";
			this.btnSalaire.Size = new System.Drawing.Size(200, 40);
			this.btnSalaire.TabIndex = 4;
			this.btnSalaire.Text = "Infos Salaire";
			this.btnSalaire.Click += new System.EventHandler(this.btnSalaire_Click);
			// 
			// btnCDI
			// 
			this.btnCDI.Location = new System.Drawing.Point(584, 175);
			this.btnCDI.Name = "btnCDI";
			this.btnCDI.Size = new System.Drawing.Size(200, 40);
			this.btnCDI.TabIndex = 5;
			this.btnCDI.Text = "Employés en CDI";
			this.btnCDI.Click += new System.EventHandler(this.btnCDI_Click);
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(9, 22);
			this.ClientSize = new System.Drawing.Size(792, 566);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.btnCDI,
																		  this.btnSalaire,
																		  this.btnHierarchie,
																		  this.btnDetails,
																		  this.groupBox2,
																		  this.groupBox1});
			this.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.Name = "Form1";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Lecture de documents XML ";
			this.groupBox1.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
		
		/// <summary>
		/// Le point d'entrée principal de l'application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// Runs the message loop on this STA thread until the form closes.
			Application.Run(new Form1());
		}

		/// <summary>
		/// Met à jour l'état des zones de texte lorsque la valeur change.
		/// </summary>
		private void rbContenu_CheckedChanged(object sender, System.EventArgs e)
		{
			// Sélectionné ou déselectionné
			if(rbContenu.Checked == true){
				// Only the box matching the checked source is enabled. A switch fires both
				// handlers, and the one whose button became unchecked does nothing.
				txtFichier.Enabled = false;
				txtXML.Enabled = true;
				txtXML.Focus();
			}
		}

		/// <summary>
		/// Met à jour l'état des zones de texte lorsque la valeur change.
		/// </summary>
		private void rbFichier_CheckedChanged(object sender, System.EventArgs e)
		{
			// Sélectionné ou déselectionné
			if(rbFichier.Checked == true){
				txtFichier.Enabled = true;
				txtXML.Enabled = false;
				txtFichier.Focus();
			}
		}

		/// <summary>
		/// Méthode utilitaire d'obtention d'une instance XmlReader sur le fichier ou le contenu saisi.
		/// </summary>
		protected XmlReader MyGetXmlReader()
		{
			// A new reader is made on every call, so each click reads the document from its start
			// and no reader is kept between clicks. In file mode the name is taken relative to
			// Application.StartupPath, so the default Employés.xml must sit beside the executable.
			// XmlResolver is null so external DTDs or entities named in the document are not
			// fetched.
			XmlReader objXmlReader = null;

			// Si la valeur sélectionnée est un nom de fichier
			if(rbFichier.Checked == true){
				// Obtention du nom de fichier
				string FileName = Application.StartupPath + "\\" + txtFichier.Text;
				// Obtention d'une instance XmlReader pour le fichier spécifié
				objXmlReader = new XmlTextReader(FileName) { XmlResolver = null };
			} 
			else {
				// Obtention du contenu de la zone txtXML
				string strXML = txtXML.Text;
				// Obtention d'une instance XmlReader pour le contenu XML
				objXmlReader = new XmlTextReader(new StringReader(strXML)) { XmlResolver = null }; 
			}
			// Renvoie de l'instance XmlReader détaillée précédemment
			return objXmlReader;
		}

		/// <summary>
		/// Méthode utilitaire d'obtention d'une chaîne de texte du type de noeud courant du flux.
		/// </summary>
		protected string MyGetNodeType(System.Xml.XmlReader reader)
		{
			// Node types with no case here, such as EntityReference or EndEntity, fall to the
			// default label.
			string ReturnString = "";

			switch(reader.NodeType){
				case System.Xml.XmlNodeType.Attribute :                 
					ReturnString = "Attribute";
					break;                               
				case System.Xml.XmlNodeType.CDATA : 
					ReturnString = "CDATA";
					break;                        
				case System.Xml.XmlNodeType.Comment : 
					ReturnString = "Comment";
					break;                      
				case System.Xml.XmlNodeType.Document : 
					ReturnString = "Document";
					break;                      
				case System.Xml.XmlNodeType.DocumentFragment : 
					ReturnString = "Document Fragment";
					break;              
				case System.Xml.XmlNodeType.DocumentType : 
					ReturnString = "Document Type";
					break;                  
				case System.Xml.XmlNodeType.Element : 
					ReturnString = "Element";
					break;                      
				case System.Xml.XmlNodeType.EndElement : 
					ReturnString = "End Element";
					break;                   
				case System.Xml.XmlNodeType.ProcessingInstruction : 
					ReturnString = "Processing Instruction";
					break;    
				case System.Xml.XmlNodeType.SignificantWhitespace : 
					ReturnString = "Significant Whitespace";
					break;       
				case System.Xml.XmlNodeType.Text : 
					ReturnString = "Text";
					break;                         
				case System.Xml.XmlNodeType.Whitespace : 
					ReturnString = "Whitespace";
					break;                      
				case System.Xml.XmlNodeType.XmlDeclaration : 
					ReturnString = "XML declaration";
					break;
				default : 
					ReturnString = "<<Autre>>";
					break;
			}
			// Renvoie de la chaîne calculée
			return ReturnString;
		}

		/// <summary>
		/// Méthode utilitaire de traitement du noeud courant du flux.
		/// </summary>
		protected string MyProcessNode(XmlReader reader)
		{
			// Returns the markup for just the current node, and callers join the results of
			// successive Read calls. Types with no case here, such as DocumentType, give the empty
			// string.
			string ReturnString = "";

			// Selon le type de noeud valeur à renvoyer
			switch (reader.NodeType)
			{
				// Si l'élement est un élément
				case XmlNodeType.Element:
					// Ecriture des informations sur l'élément courant
					ReturnString += "<" + reader.Name;
					// Boucle sur tous les attributs de tag
					while(  reader.MoveToNextAttribute()) {
						// MoveToNextAttribute leaves the reader on the last attribute. The
						// caller's next Read still moves to the node after the element, so the
						// loops that call this method are unaffected.
						ReturnString +=  " " + reader.Name + "='" + reader.Value + "'";
					}
					// A self-closing element such as <a/> yields only "<a>", because the reader
					// reports no EndElement for it.
					ReturnString +=  ">";
					break;

				// Si l'élément est un élément de fin
				case XmlNodeType.EndElement:       
					// Ecriture </$0>
					ReturnString += "</" + reader.Name + ">";
					break;

				// Si l'élément est un texte ou un espace
				case XmlNodeType.Text:  
				// These node types are copied as raw values. CDATA content therefore appears
				// without its CDATA wrapper, and whitespace keeps the original line breaks in the
				// rebuilt output.
				case XmlNodeType.CDATA:
				case XmlNodeType.Whitespace: 
				case XmlNodeType.SignificantWhitespace:      
					// Renvoie la valeur de l'élément
					ReturnString += reader.Value;
					break;
				  
				// Si PI processing instruction)
				case XmlNodeType.ProcessingInstruction:        
					// Renvoie <?$0 $1?>
					ReturnString += "<?" 
						+ reader.Name + " "
						+ reader.Value + "?>";
					break;

				// Si un commentaire
				case XmlNodeType.Comment:
					// Renvoie <!-- $0 -->
					ReturnString += "<!--" 
						+ reader.Value + "-->";
					break;

				// Si une declaration
				case XmlNodeType.XmlDeclaration:
					// Renvoie <? xml $0 ?>
					ReturnString += "<?xml " 
						+ reader.Value + "?>";
					// The reader's Value holds the text after the name, so a declaration with
					// version="1.0" comes back as <?xml version="1.0"?>.
					break;
			}
			return ReturnString;
		}
		
		/// <summary>
		/// Procédure du bouton btnDetails_Click
		/// </summary>
		private void btnDetails_Click(object sender, System.EventArgs e)
		{
			// Obtention des informations XMLReader
			XmlReader objXmlReader = MyGetXmlReader();
			// Nettoyage de la zone de résultat
			txtResultat.Clear();
			// Affichage d'informations sur le traitement
			txtResultat.AppendText("Traitement du document en cours...\r\n\r\n");
			// Mise à jour de la zone de texte
			txtResultat.Update();

			// Gestion des exceptions XML et d'E/S avec TRY..CATCH
			try {
				// The whole report builds up here and replaces the box text at each node, with
				// Update forcing a repaint so progress shows while the loop runs on the UI thread.
				// Whitespace nodes between tags are left out, but SignificantWhitespace still gets
				// a block. A malformed document raises XmlException partway through, and the catch
				// appends its message after what was already shown.
				string strTemp = "";
				// Parcours du flux XML
				while(objXmlReader.Read()) {
					// Si noeud courant différent d'un retour chariot pour la lisibilité
					if(objXmlReader.NodeType != XmlNodeType.Whitespace){
						// Écriture de quelques informations sur le noeud
						strTemp += 
							"NodeType: " + MyGetNodeType(objXmlReader) + "\r\n" +
							"Name : " + objXmlReader.Name + "\r\n" +
							"LocalName : " + objXmlReader.LocalName + "\r\n" +
							"NamespaceURI : " + objXmlReader.NamespaceURI + "\r\n" +
							"Value : " + objXmlReader.Value + "\r\n" +
							"HasAttributes : "+ objXmlReader.HasAttributes + "\r\n" +
							"AttributeCount : "+ objXmlReader.AttributeCount + "\r\n";
						strTemp += "----------------------------\r\n";
						// Mise à jour de la zone de texte avec les informations courantes
						txtResultat.Text = strTemp;
						txtResultat.Update();
					}
					// Fin de if
				}
				// Fin de while
			} // Fin de try
			catch(Exception theException) {
				// Ecriture dans la zone de texte d'un message d'erreur
				txtResultat.AppendText("Un erreur est survenue : " + theException.Message);
			} // Fin de catch
			finally {
				// Fermeture du flux XML, et du fichier qu'il a ouvert
				objXmlReader.Close();
			} // Fin de finally
		}
		
		/// <summary>
		/// Procédure du bouton btnHierarchie
		/// </summary>
		private void btnHierarchie_Click(object sender, System.EventArgs e)
		{
			// Obtention des informations XMLReader
			XmlReader objXmlReader = MyGetXmlReader();
			// Nettoyage de la zone de résultat
			txtResultat.Clear();
			// Affichage d'informations sur le traitement
			txtResultat.AppendText("Traitement du document en cours...\r\n\r\n");
			// Mise à jour de la zone de texte
			txtResultat.Update();

			// Gestion des exceptions XML et d'E/S avec TRY..CATCH
			try {
				// Uses the same build-up and repaint as the detail view, but each node adds its
				// rebuilt markup, so the box gradually shows the document as read, whitespace
				// included.
				string strTemp = "";
				// Parcours du flux XML
				while(objXmlReader.Read()) {
					// Construction du document XML
					strTemp += MyProcessNode(objXmlReader);
					// Mise à jour de la zone de texte avec les informations courantes
					txtResultat.Text = strTemp;
					txtResultat.Update();
				}
				// Fin de while
			} // Fin de try
			catch(Exception theException) {
				// Ecriture dans la zone de texte d'un message d'erreur
				txtResultat.AppendText("Un erreur est survenue : " + theException.Message);
			} // Fin de catch
			finally {
				// Fermeture du flux XML, et du fichier qu'il a ouvert
				objXmlReader.Close();
			} // Fin de finally
		}

		/// <summary>
		/// Procédure du bouton btnSalaire
		/// </summary>
		private void btnSalaire_Click(object sender, System.EventArgs e)
		{
			// Obtention des informations XMLReader
			XmlReader objXmlReader = MyGetXmlReader();
			// Nettoyage de la zone de résultat
			txtResultat.Clear();
			// Affichage d'informations sur le traitement
			txtResultat.AppendText("Traitement du document en cours...\r\n\r\n");
			// Mise à jour de la zone de texte
			txtResultat.Update();

			// Pour assurer l'affichage avec un '.' comme séparateur
			CultureInfo myCultureInfo = new CultureInfo("fr-FR");
			myCultureInfo.NumberFormat.CurrencyDecimalSeparator = ".";
			myCultureInfo.NumberFormat.NumberDecimalSeparator = ".";
			Thread.CurrentThread.CurrentCulture = myCultureInfo;

			// Gestion des exceptions d'E/S avec TRY..CATCH
			try {
				// Initialisations des variables.
				int nbNoeuds = 0;
				// Base salaries are summed as int, so each basic value must be a whole number.
				// Text such as "1500.50" makes Convert.ToInt32 throw FormatException, which the
				// general catch reports.
				int totalSalaireBase = 0;
				int nbBonus = 0;
				double totalBonus = 0.0;

				// Parcours du flux XML
				while(objXmlReader.Read()) {
					// Only detect element nodes
					if(objXmlReader.NodeType == XmlNodeType.Element)	{
						// Detection du type de noeud
						if(objXmlReader.LocalName.Equals("basic")) {
							nbNoeuds++;
							// ReadString returns the element's text and leaves the reader on its end
							// tag, so the loop's Read moves to the node right after the element. An
							// element that contains child elements gives no number, and Convert
							// throws FormatException.
							totalSalaireBase += Convert.ToInt32(objXmlReader.ReadString());
						} 
						// Sinon détection du type de noeud
						else if(objXmlReader.LocalName.Equals("bonus")) {
							nbBonus++;
							// The final output multiplies the average by 100 and adds a percent
							// sign, so a bonus of 0.15 is shown as 15%.
							totalBonus += Convert.ToDouble(objXmlReader.ReadString());
						}
					}
				}

				//  Mise à jour de la zone de texte avec les résultats courants
				txtResultat.Clear();
				// The progress message was cleared just before, so only the three result lines
				// remain.
				txtResultat.AppendText(string.Format("Total salaires : {0:C}\r\n", totalSalaireBase));
				// This is integer division: three salaries totalling 100000 give 33333, then
				// currency formatting. With no basic elements nbNoeuds is 0, the division throws
				// DivideByZeroException, and the catch reports it.
				txtResultat.AppendText(string.Format("Salaire moyen : {0:C}\r\n", totalSalaireBase / nbNoeuds));
				// Bonuses of 0.25 and 0.75 give totalBonus 1.0. Times 100 that is 100, and divided
				// by nbBonus 2 it is 50, shown as "50%". Since this is double division, no bonus
				// elements gives NaN rather than an exception.
				txtResultat.AppendText(string.Format("Bonus moyen : {0:g}%\r\n", totalBonus*100 / nbBonus));
				txtResultat.Update();
			} // Fin de try
			catch(Exception theException) {
				// Ecriture dans la zone de texte d'un message d'erreur
				txtResultat.AppendText("Un erreur est survenue : " + theException.Message);
			} // Fin de catch
			finally {
				// Fermeture du flux XML, et du fichier qu'il a ouvert
				objXmlReader.Close();
			} // Fin de finally
		}
		
		/// <summary>
		/// Procédure du bouton btnCDI
		/// </summary>
		private void btnCDI_Click(object sender, System.EventArgs e)
		{
			// Obtention des informations XMLReader
			XmlReader objXmlReader = MyGetXmlReader();
			// Nettoyage de la zone de résultat
			txtResultat.Clear();
			// Affichage d'informations sur le traitement
			txtResultat.AppendText("Traitement du document en cours...\r\n\r\n");
			// Mise à jour de la zone de texte
			txtResultat.Update();

			// Gestion des exceptions d'E/S avec TRY..CATCH
			try {
				// Parcours du flux XML
				while(objXmlReader.Read()) {
					// Si Element et Element <employee>; Skip leaves the reader on the node after
					// the skipped element, which may be the next employee, so it is checked here
					// again before the loop's Read.
					while(objXmlReader.NodeType == XmlNodeType.Element && objXmlReader.LocalName.Equals("employee")) {
						// Obtention de la valeur de l'attribut jobtype
						string strJobType = objXmlReader.GetAttribute("jobtype");
						// Si pas temps plein
						if(!"fulltime".Equals(strJobType)) {
							// Saut du noeud courant non nécessaire
							objXmlReader.Skip();
						} 
						// Si temps plein
						else {
							// Employé vide (<employee .../>) : pas de balise de fin, seul l'élément est copié
							bool bEmployeVide = objXmlReader.IsEmptyElement;
							// Boucle sur employé courant
							do {
								// Traitement courant
								txtResultat.AppendText(MyProcessNode(objXmlReader));
								// Si Employé vide ou Fin de Employé
								if(bEmployeVide || objXmlReader.NodeType == XmlNodeType.EndElement && objXmlReader.LocalName.Equals("employee")){
									// Fin de la boucle courante
									break;
								}
							} while(objXmlReader.Read());
							// The do-while above has copied a full-time employee from its start
							// tag through its matching end tag, or its empty element alone.
							// GetAttribute returns null for a missing jobtype, and that case, like
							// any value other than fulltime, sends the element to Skip instead. A
							// blank line then separates consecutive employees.
							txtResultat.AppendText("\r\n\r\n");
						}
					}
				}
			} // Fin de try
			catch(Exception theException) {
				// Ecriture dans la zone de texte d'un message d'erreur
				txtResultat.AppendText("Un erreur est survenue : " + theException.Message);
			} // Fin de catch
			finally {
				// Fermeture du flux XML, et du fichier qu'il a ouvert
				objXmlReader.Close();
			} // Fin de finally
		}
	}
}
