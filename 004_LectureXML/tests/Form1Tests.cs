/*
 * xUnit tests that drive Form1 through its controls the way a user would. Run opens a form, points
 * it at a file or at pasted XML, clicks one button and returns the result box text. Each test then
 * checks that text: node details, rebuilt markup, salary figures, the fulltime-only copy and error
 * messages. The assembly attribute makes all tests run one after another.
 */
using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace LectureXML.Tests
{
	public class Form1Tests
	{
		// No white space between tags, so a node right after a consumed element is next.
		const string Compact = "<employees><employee id=\"1\" jobtype=\"parttime\"><salary><basic>10</basic></salary></employee><employee id=\"2\" jobtype=\"fulltime\"><salary><basic>20</basic><bonus>0.5</bonus></salary></employee></employees>";

		/// <summary>
		/// Searches child controls at any depth and takes the first match. It throws if no control
		/// has that name, or if the match is not of type T.
		/// </summary>
		static T Find<T>(Form form, string name) where T : Control
		{
			return (T)form.Controls.Find(name, true)[0];
		}

		// Shows Form1, types xml into the Contenu box when given (else reads the file, the shipped one unless named), clicks the button, returns the result box.
		static string Run(string button, string xml = null, string file = null)
		{
			// Each run gets a new form that is disposed afterwards, so no state carries over
			// between runs.
			using (var form = new Form1())
			{
				// The form must be shown first, because PerformClick does nothing on a control
				// that cannot be selected, and hidden controls cannot be selected.
				form.Show();
				if (file != null)
					Find<TextBox>(form, "txtFichier").Text = file;
				if (xml != null)
				{
					// The radio button is clicked before the text is set because it is what
					// enables txtXML, as the first test checks.
					Find<RadioButton>(form, "rbContenu").PerformClick();
					Find<TextBox>(form, "txtXML").Text = xml;
				}
				Find<Button>(form, button).PerformClick();
				return Find<TextBox>(form, "txtResultat").Text;
			}
		}

		[Fact]
		public void RadioButtons_EnableTheMatchingBox()
		{
			using (var form = new Form1())
			{
				form.Show();
				Find<RadioButton>(form, "rbContenu").PerformClick();
				Assert.True(Find<TextBox>(form, "txtXML").Enabled);
				Assert.False(Find<TextBox>(form, "txtFichier").Enabled);
				Find<RadioButton>(form, "rbFichier").PerformClick();
				Assert.False(Find<TextBox>(form, "txtXML").Enabled);
				Assert.True(Find<TextBox>(form, "txtFichier").Enabled);
			}
		}

		[Fact]
		public void Details_WritesOneBlockPerNodeWithoutWhitespace()
		{
			string result = Run("btnDetails");
			Assert.StartsWith("NodeType: XML declaration\r\nName : xml\r\n", result);
			Assert.Contains("NodeType: Element\r\nName : employee\r\nLocalName : employee\r\nNamespaceURI : \r\nValue : \r\nHasAttributes : True\r\nAttributeCount : 2\r\n----------------------------\r\n", result);
			Assert.Contains("NodeType: Text\r\nName : \r\nLocalName : \r\nNamespaceURI : \r\nValue : Alice\r\n", result);
			Assert.DoesNotContain("Whitespace", result);
		}

		[Fact]
		public void Hierarchie_RebuildsTheMarkup()
		{
			string file = File.ReadAllText(Path.Combine(Application.StartupPath, "Employés.xml"));
			// Adding 2 skips past the "?>" itself, so the prefix holds the whole declaration.
			int declarationEnd = file.IndexOf("?>") + 2;
			// Attributes come back in single quotes; the declaration keeps its text as it is.
			Assert.Equal(file.Substring(0, declarationEnd) + file.Substring(declarationEnd).Replace('"', '\''), Run("btnHierarchie"));
		}

		[Theory]
		[InlineData(null, "Totalsalaires:850001.00€Salairemoyen:170000.00€Bonusmoyen:12%")]
		[InlineData(Compact, "Totalsalaires:30.00€Salairemoyen:15.00€Bonusmoyen:50%")]
		public void Salaire_TotalsBasicAndAveragesBonus(string xml, string expected)
		{
			// Group separators and line breaks aside, the three result lines.
			Assert.Equal(expected, Regex.Replace(Run("btnSalaire", xml), @"[\s\u00A0\u202F]", ""));
		}

		[Theory]
		[InlineData(null, "1,3,5")]
		[InlineData(Compact, "2")]
		public void Cdi_CopiesOnlyFulltimeEmployees(string xml, string ids)
		{
			string result = Run("btnCDI", xml);
			// Collects the id of each copied employee in document order, e.g. "1,3,5".
			Assert.Equal(ids, string.Join(",", Regex.Matches(result, "<employee id='(\\d+)'").Cast<Match>().Select(m => m.Groups[1].Value)));
			Assert.DoesNotContain("parttime", result);
			// Each copied employee element is followed by a blank line.
			Assert.EndsWith("</employee>\r\n\r\n", result);
			if (xml != null) Assert.Contains("<employee id='2' jobtype='fulltime'><salary><basic>20</basic><bonus>0.5</bonus></salary></employee>\r\n\r\n", result);
		}

		[Fact]
		public void MalformedDocument_ReportsTheErrorAfterWhatWasRead()
		{
			// The inner employee is never closed, so reading fails at </employees>, after the
			// employee node has been written.
			string result = Run("btnDetails", "<employees><employee></employees>");
			Assert.Contains("Name : employee\r\n", result);
			Assert.Matches("----------------------------\r\nUn erreur est survenue : .+$", result);
		}

		[Theory]
		[InlineData("btnDetails")]
		[InlineData("btnHierarchie")]
		public void MissingFile_ReportsTheError(string button)
		{
			// The error message must contain the missing file's name.
			Assert.Matches("^Traitement du document en cours...\r\n\r\nUn erreur est survenue : .*Absent.xml", Run(button, file: "Absent.xml"));
		}
	}
}
