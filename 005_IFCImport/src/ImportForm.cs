using System;
using System.IO;
using System.Windows.Forms;
using TALVIVIK;

namespace IFCImport
{
	/// <summary>
	/// Main window: chooses the IFC file and reads its elements, lets the user switch element
	/// types (Form3) and names (StringSelForm) on and off, then translates the chosen elements
	/// into a structure file, showing the progress of the translation.
	/// </summary>
	public class ImportForm : Form
	{
		IFCin ifcin = new IFCin();
		Form3 tipiForm;
		StringSelForm nomiForm;

		Button apriButton = new Button();
		Button tipiButton = new Button();
		Button nomiButton = new Button();
		Button traduciButton = new Button();
		Label fileLabel = new Label();
		Label statoLabel = new Label();
		CheckedListBox elementiList = new CheckedListBox();
		ProgressBar progresso = new ProgressBar();

		public ImportForm()
		{
			Text = "Importazione IFC";
			ClientSize = new System.Drawing.Size(480, 400);
			apriButton.Text = "Apri file IFC...";
			apriButton.SetBounds(10, 10, 140, 25);
			fileLabel.SetBounds(160, 15, 310, 20);
			tipiButton.Text = "Tipi di elemento";
			tipiButton.SetBounds(10, 45, 140, 25);
			nomiButton.Text = "Scelta per nome";
			nomiButton.SetBounds(160, 45, 140, 25);
			elementiList.SetBounds(10, 80, 460, 220);
			elementiList.CheckOnClick = true;
			traduciButton.Text = "Traduci...";
			traduciButton.SetBounds(10, 310, 140, 25);
			progresso.SetBounds(10, 345, 460, 20);
			statoLabel.SetBounds(10, 370, 460, 20);
			tipiButton.Enabled = nomiButton.Enabled = traduciButton.Enabled = false;
			Controls.AddRange(new Control[] { apriButton, fileLabel, tipiButton, nomiButton, elementiList, traduciButton, progresso, statoLabel });

			apriButton.Click += apriButton_Click;
			tipiButton.Click += tipiButton_Click;
			nomiButton.Click += nomiButton_Click;
			traduciButton.Click += traduciButton_Click;
			elementiList.ItemCheck += elementiList_ItemCheck;
			ifcin.Translated += ifcin_Translated;
		}

		/// <summary>First pass over the IFC file: its elements, all switched on.</summary>
		public bool LeggiIfc(string fileifc)
		{
			if (!ifcin.ReadIfcObjs(fileifc)) return false;
			fileLabel.Text = Path.GetFileName(fileifc);
			tipiForm = null;
			nomiForm = null;
			MostraElementi();
			tipiButton.Enabled = nomiButton.Enabled = traduciButton.Enabled = true;
			return true;
		}

		/// <summary>
		/// Translates the switched-on elements into the structure file filestr; the material and
		/// section files go to its folder.
		/// </summary>
		public bool Traduci(string filestr)
		{
			progresso.Maximum = Math.Max(ifcin.IfcStructElements.Count, 1);
			progresso.Value = 0;
			Strutt3d strutt = new Strutt3d(Path.GetDirectoryName(Path.GetFullPath(filestr)));
			// The job's user sections: found again, they are reused, and sezio_ut keeps them all.
			SezioneUtente.Leggi(strutt.pathlav + @"\sezio_ut", strutt.SezUtenteLoc);
			bool ok = ifcin.AddIfcObjs(strutt, filestr, null);
			statoLabel.Text = ok ? "Scritto " + filestr : "Traduzione non riuscita";
			return ok;
		}

		public bool IsPresent(ifcObj tipo)
		{
			foreach (IFCStructElement el in ifcin.IfcStructElements)
				if (el.tipele == tipo) return true;
			return false;
		}

		/// <summary>Switches every element of the type on or off; ifcWall stands for both wall kinds.</summary>
		public void SelectType(ifcObj tipo, bool scelto)
		{
			foreach (IFCStructElement el in ifcin.IfcStructElements)
				if (el.tipele == tipo || (tipo == ifcObj.ifcWall && el.tipele == ifcObj.ifcWallStandardCase))
					el.toimport = scelto;
			MostraElementi();
		}

		/// <summary>
		/// Switches on or off the elements whose name (cosa 0), description (1) or object type (2)
		/// contains testo; maiusc makes the match case-sensitive.
		/// </summary>
		public void SelectFromString(int cosa, cosafare mc, string testo, bool maiusc)
		{
			StringComparison conf = maiusc ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
			foreach (IFCStructElement el in ifcin.IfcStructElements)
			{
				string campo = cosa == 1 ? el.descri : (cosa == 2 ? el.objtype : el.name);
				if (campo != null && campo.IndexOf(testo, conf) >= 0)
					el.toimport = (mc == cosafare.attiva);
			}
			MostraElementi();
		}

		void MostraElementi()
		{
			elementiList.ItemCheck -= elementiList_ItemCheck;
			elementiList.Items.Clear();
			foreach (IFCStructElement el in ifcin.IfcStructElements)
				elementiList.Items.Add(el.Tipo() + "   " + el.name, el.toimport);
			elementiList.ItemCheck += elementiList_ItemCheck;
		}

		void elementiList_ItemCheck(object sender, ItemCheckEventArgs e)
		{
			((IFCStructElement)ifcin.IfcStructElements[e.Index]).toimport = (e.NewValue == CheckState.Checked);
		}

		void ifcin_Translated(object sender, TranslationEventArgs e)
		{
			progresso.Value = Math.Min(e.EleInd + 1, progresso.Maximum);
			statoLabel.Text = (e.EleInd + 1).ToString() + " / " + ifcin.IfcStructElements.Count.ToString() + "   " + e.msgs;
			statoLabel.Refresh();
		}

		void apriButton_Click(object sender, EventArgs e)
		{
			using (OpenFileDialog dlg = new OpenFileDialog())
			{
				dlg.Filter = "File IFC (*.ifc)|*.ifc|Tutti i file (*.*)|*.*";
				if (dlg.ShowDialog(this) == DialogResult.OK) LeggiIfc(dlg.FileName);
			}
		}

		void tipiButton_Click(object sender, EventArgs e)
		{
			if (tipiForm == null)
			{
				tipiForm = new Form3();
				tipiForm.SetDestination(this);
			}
			tipiForm.SetLocation(PointToScreen(new System.Drawing.Point(tipiButton.Left, tipiButton.Bottom)));
			tipiForm.Show(this);
		}

		void nomiButton_Click(object sender, EventArgs e)
		{
			if (nomiForm == null)
			{
				nomiForm = new StringSelForm();
				nomiForm.SetDestination(this);
			}
			nomiForm.SetLocationAndWhat(PointToScreen(new System.Drawing.Point(nomiButton.Left, nomiButton.Bottom)), 0);
			nomiForm.Show(this);
		}

		void traduciButton_Click(object sender, EventArgs e)
		{
			using (SaveFileDialog dlg = new SaveFileDialog())
			{
				dlg.FileName = "struttur.str";
				dlg.Filter = "Struttura (*.str)|*.str|Tutti i file (*.*)|*.*";
				if (dlg.ShowDialog(this) == DialogResult.OK)
				{
					Cursor = Cursors.WaitCursor;
					try { Traduci(dlg.FileName); }
					finally { Cursor = Cursors.Default; }
				}
			}
		}
	}
}
