/*
 * Builds HTML reports as LINQ to XML trees, writes them to temporary .html files and asks the
 * shell to open or print them. The reports are a frequency coordination report in several layouts,
 * one model's definition, the list of preset models and a broadcast TV channel chart. Each public
 * Preview method clears the previous temp files, takes a new temp name from the shared
 * TempFileCollection, saves the document from a private builder, then calls OpenDocument. Builders
 * fill string.Format templates and reparse them with XElement.Parse, so every inserted value must
 * keep the markup well formed; user text therefore goes through HtmlEncode. Body fragments are
 * finally wrapped by PrintHeaderandStyleXML, whose style block defines the CSS classes that
 * ItemStatusXML and the legend emit.
 */
using System;
using System.CodeDom.Compiler;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.Linq;

using System.Windows.Forms;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Schema;
using System.Xml.Serialization;
using System.Xml.XPath;
using System.Xml.Xsl;

namespace DRALAVIA
{
	static class Reports
	{
		/// <summary>
		/// Shared by every preview method. AddExtension registers a file name made from the
		/// collection's base name plus the extension, and Delete removes unkept files from disk and
		/// from the collection. Registering "html" a second time without deleting first would
		/// repeat a name the collection already holds, which TempFileCollection rejects. That is
		/// why each preview calls CleanTempFiles before AddExtension.
		/// </summary>
		static readonly TempFileCollection tempFile = new TempFileCollection();

		// cleans up the temp files before a new report is generated.
		public static void CleanTempFiles()
		{
			// Nothing to delete before the first report, so the call is skipped while the
			// collection is empty.
			if ((tempFile.Count) != 0)
			{
				// Deleting also drops the names from the collection, which frees the same .html
				// name for the next report; the previously opened report file is removed from disk
				// here.
				tempFile.Delete();
			}
		}

		// Opens a file we have created with the system default association
		internal static void OpenDocument(ref string DocName)
		{
			// Convenience overload that always opens and never prints.
			OpenDocument(ref DocName, false);
		}

		// Opens a file we have created with the system default association
		internal static void OpenDocument(ref string DocName, bool blnPrint)
		{
			// A null or empty name returns quietly without starting any process.
			if ((DocName == null ? 0 : DocName.Length) == 0)
			{ return; }

			// The verb is compared with the shell verbs registered for the file's extension below.
			string strVerb = blnPrint ? "Print" : "Open";
			// ProcessStartInfo.Verbs lists the shell verbs registered for this file type, which
			// the check below uses.
			ProcessStartInfo v = new ProcessStartInfo(DocName) { WindowStyle = ProcessWindowStyle.Normal, Verb = strVerb };

			// If the requested verb is not registered for this file type but "Open" is, fall back to "Open"
			IEnumerable<string> Str = from verbs in v.Verbs
																select verbs.ToLower();
			// Both sides are lower-cased, so registry spelling does not matter. Example: an .html
			// file with no "print" handler and blnPrint true shows the notice and switches to
			// opening. If neither verb is registered, the requested verb is kept and any launch
			// error lands in the catch below.
			if (!Str.Contains(strVerb.ToLower()) && Str.Contains("open"))
			{
				// Tells the user the file will be opened instead of printed.
				MessageBox.Show(Properties.Resources.basreportOpenDocumentNoVerbHandlerMsg, Properties.Resources.basreportOpenDocumentNoVerbHandlerTitle, MessageBoxButtons.OK, MessageBoxIcon.Information);
				IEnumerable<string> s1 = from verbs in v.Verbs
																 where ((verbs.ToLower()) == "open")
																 select verbs;
				// Uses the verb as spelled in the registry. The result is never null here because
				// the condition above confirmed "open" is present.
				v.Verb = s1.FirstOrDefault();
			}

			try
			{
				// A launch failure, such as a missing handler or file, is caught below, so callers
				// never see an exception from here.
				Process.Start(v);
			}
			catch (Exception ex)
			{
				// The exception message is shown as an error box and not rethrown.
				MessageBox.Show(ex.Message, Properties.Resources.AnErrorOccurred, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

		#region Main_CoordinationReport_method
		/// <summary>
		/// Prints out the coordination data in the requested print format.
		/// </summary>
		/// <param name="intPrintFormat">Integer representing the different format types</param>
		/// <param name="blnPrint">Boolean representing if report should print immediatly after creation</param>
		public static void PreviewReport(clsCoordination Coord, int intPrintFormat, bool blnPrint)
		{
			// Delegates with an empty file name, so a temp .html file is generated.
			PreviewReport(Coord, intPrintFormat, blnPrint, string.Empty);
		}

		/// <summary>
		/// Prints out the coordination data in the requested print format.
		/// </summary>
		/// <param name="intPrintFormat">Integer representing the different format types</param>
		public static void PreviewReport(clsCoordination Coord, int intPrintFormat)
		{
			// Delegates with printing off and a temp file.
			PreviewReport(Coord, intPrintFormat, false, string.Empty);
		}

		/// <summary>
		/// Prints out the coordination data.
		/// </summary>
		public static void PreviewReport(clsCoordination Coord)
		{
			// Format 0 gives the normal zone/assignment body, shown without printing.
			PreviewReport(Coord, 0, false, string.Empty);
		}

		/// <summary>
		/// Prints out the coordination data in the requested print format.
		/// </summary>
		/// <param name="intPrintFormat">Equals 0 to print in Normal Format, 2 for the Master Report only,
		///                              3 for the Master Report with contacts, 4 for both the Master Report and Normal Body,
		///                              10 for the football style report, any other value for Master, Normal and FCC reports</param>
		/// <param name="blnPrint"> True to automatically send the document to the primary printer, False to just
		///                              show how it will be printed</param>
		/// <param name="SaveAsFilename">If provided, this method will skip generating a temp file and use the filename provided</param>
		public static void PreviewReport(clsCoordination Coord, int intPrintFormat, bool blnPrint, string SaveAsFilename)
		{

			// With no target name, earlier temp files are cleared and a fresh temp .html name is
			// taken; a caller-supplied path leaves the temp collection untouched and is not
			// deleted later.
			if ((SaveAsFilename == null ? 0 : SaveAsFilename.Length) == 0)
			{
				CleanTempFiles();
				SaveAsFilename = tempFile.AddExtension("html");
			}

			//Write report out to a file
			try
			{
				// The whole document is built in memory first, so a parse error in any fragment
				// stops before anything is written.
				CreateReportXML(Coord, intPrintFormat).Save(SaveAsFilename);
			}
			catch (XmlException e)
			{
				// XmlException comes from XElement.Parse rejecting a malformed fragment; other
				// exceptions, such as I/O errors while saving, use the second message. Neither is
				// rethrown, so the open step below still runs.
				MessageBox.Show(string.Format(Properties.Resources.AnErrorOccurred + "{0}{1}", Environment.NewLine, e.Message), Properties.Resources.AnErrorOccurred, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
			catch (Exception e)
			{
				MessageBox.Show(string.Format(Properties.Resources.ErrorWhileTryingToSaveFile, Environment.NewLine, e.Message), Properties.Resources.AnErrorOccurred, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}

			// ' Display the report
			OpenDocument(ref SaveAsFilename, blnPrint);
		}
		#endregion

		#region Model_Definition_method
		/// <summary>
		/// Opens the definition of one model without printing.
		/// </summary>
		public static void PreviewModelDefinitionXML(clsSystem Model, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
		{
			PreviewModelDefinitionXML(Model, AnalogBroadcastType, false);
		}

		/// <summary>
		/// Unlike PreviewReport this has no try/catch, so parse or save errors propagate to the
		/// caller.
		/// </summary>
		public static void PreviewModelDefinitionXML(clsSystem Model, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType, bool blnPrint)
		{

			// Same clear-then-register order as PreviewReport, required by the temp name reuse.
			CleanTempFiles();
			string SaveAsFilename = tempFile.AddExtension("html");

			// Write report out to a file
			ModelDefinitionXML(Model, AnalogBroadcastType).Save(SaveAsFilename);

			// ' Display the report
			OpenDocument(ref SaveAsFilename, blnPrint);
		}

		#endregion

		#region List_of_Models_method
		/// <summary>
		/// Opens the preset model list without printing.
		/// </summary>
		public static void PreviewListOfModelsXML()
		{
			PreviewListOfModelsXML(false);
		}

		/// <summary>
		/// No error handling here; exceptions from building or saving reach the caller.
		/// </summary>
		public static void PreviewListOfModelsXML(bool blnPrint)
		{
			// Clear before registering, or the repeated .html name would be rejected.
			CleanTempFiles();
			string strTempFile = tempFile.AddExtension("html");

			// Write report out to a file
			ListOfModelsXML().Save(strTempFile);

			// ' Display the report
			OpenDocument(ref strTempFile, blnPrint);
		}
		#endregion

		#region TV_Channel_Chart_method
		/// <summary>
		/// Opens the channel chart without printing.
		/// </summary>
		public static void Preview_TV_Channel_ChartXML()
		{
			Preview_TV_Channel_ChartXML(false);
		}

		/// <summary>
		/// Builds, saves and opens the chart for the current coordination's broadcast type.
		/// </summary>
		public static void Preview_TV_Channel_ChartXML(bool blnPrint)
		{
			// Same temp file sequence as the other previews.
			CleanTempFiles();
			string strTempFile = tempFile.AddExtension("html");

			// ' Write report out to a file
			TV_Channel_ChartXML().Save(strTempFile);

			// The file is opened, or printed when blnPrint is true.
			OpenDocument(ref strTempFile, blnPrint);
		}
		#endregion

		#region Main_CoordinationReport_XML_methods
		/// <summary>
		/// Assembles the full coordination report: title block, customer contact block, TV channel
		/// lines, the layout-specific body, the prepared-by footer and the standard footer, then
		/// wraps it in the HTML head and style.
		/// </summary>
		private static XElement CreateReportXML(clsCoordination Coord, int intPrintFormat = 0)
		{
			// The registration phone and email in the footer come from this singleton, while the
			// name in {0} comes from Coord.ppManaged.
			clsPlusManaged PlusManaged = clsPlusManaged.GetSingleton();

			// Placeholder {0} appears twice, in the title block and in the footer. Customer
			// strings are null-checked and then encoded. The channel strings {16} and {17} are
			// inserted without encoding, so they must already be valid markup text. Show notes
			// also pass through ConvertBreaks after encoding, so any line-break markup it produces
			// is not escaped.
			XElement documentBody = XElement.Parse(string.Format("<table class=\"MainTable\"><tr><!--Main Body Area--><td><!--Title Block--><p style=\"text-align: center; font-size: larger;\">{0}<br/><strong>{1}</strong><br/><br/><font size=\"2\">{2}</font><br/><font style=\"font-size: large; text-decoration: underline\">{3}</font><br/>{4}</p><!--Contact Info Block--><table class=\"ContactTable\" width=\"100%\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><td width=\"110\">{5}:</td><td>{6}</td><td align=\"right\">{7} {8}</td></tr><tr><td width=\"110\">{9}</td><td>{10}</td><td align=\"right\">{11}</td></tr><tr><td width=\"110\" valign=\"top\">{12}: </td><td colspan=\"2\">{13}</td></tr></table><!--TV Channels Block--><p>{14}:({15}) <br/>{16}<br/>{17}</p></td></tr><tr><td><!--Report Body Elements-->{18}</td></tr><tr><td><!--Print Footer and close the file--><hr/><p style=\"text-align: center;\"><em>{19}:</em></p><p style=\"text-align: center; font-size=medium;\"><strong>{0}<br/>{20}<br/>{21}<br/>{22}</strong></p>{23}</td></tr></table>",
				Coord.ppManaged.Reg_Name != null ? Coord.ppManaged.Reg_Name.HtmlEncode() : string.Empty,
				Properties.Resources.basreportCreateReport01,
				Properties.Resources.basreportPrintLineShowName,
				Coord.Customer.ShowName != null ? Coord.Customer.ShowName.HtmlEncode() : string.Empty,
				string.Format(Properties.Resources.basreportPrintLineFrequenciesListed, Coord.RFSystemCollection.NonCandidate_Count),
				Properties.Resources.basreportPrintLineCustomer,
				Coord.Customer.CompanyName != null ? Coord.Customer.CompanyName.HtmlEncode() : string.Empty,
				Coord.Customer.PhoneNumber != null ? Coord.Customer.PhoneNumber.HtmlEncode() : string.Empty,
				string.Empty,
				Properties.Resources.basreportPrintLinePointOfContact,
				Coord.Customer.ContactName != null ? Coord.Customer.ContactName.HtmlEncode() : string.Empty,
				Coord.Customer.EmailAddress != null ? Coord.Customer.EmailAddress.HtmlEncode() : string.Empty,
				Properties.Resources.basreportPrintLineShowNotes,
				Coord.Customer.ShowNotes != null ? Coord.Customer.ShowNotes.HtmlEncode().ConvertBreaks() : string.Empty,
				Properties.Resources.basreportPrintLineTVChannels,
				Coord.FCCDataCollection.LocationString != null ? Coord.FCCDataCollection.LocationString.HtmlEncode() : string.Empty,
				Coord.NTSCCollection.Ch_String != null ? Coord.NTSCCollection.Ch_String : string.Empty,
				Coord.DTVCollection.Ch_String != null ? Coord.DTVCollection.Ch_String : string.Empty,
				BuildBodyElement(intPrintFormat, ref Coord).ToString(),
				Properties.Resources.basreportPrintLinePreparedBy,
				PPAddressLine().HtmlEncode(),
				PlusManaged.Reg_Phone.HtmlEncode(),
				PlusManaged.Reg_Email.HtmlEncode(),
				Standard_FooterXML().ToString()
			));

			// The title is inserted raw here; PrintHeaderandStyleXML encodes it when placing it in
			// the title element.
			string Title = string.Format("{0} - DRALAVIA {1} ({2})", Coord.Customer.ShowName, Properties.Resources.basreportCreateReport02, clsCoordination.PrintFormatName);

			// Format 3 has twelve columns and gets a 950 width; null lets the wrapper fall back to
			// its 640 default.
			string Width = (intPrintFormat == 3) ? "950" : null;

			// The body fragment is serialized and reparsed inside the html template.
			return PrintHeaderandStyleXML(documentBody, Title, Width);
		}

		/// <summary>
		/// Both null and an empty Width become 640. The doubled braces in the template escape the
		/// CSS braces for string.Format; only {0}, {1} and {2} are placeholders.
		/// </summary>
		private static XElement PrintHeaderandStyleXML(XElement documentBody, string Title, string Width = "")
		{
			if ((Width == null ? 0 : Width.Length) == 0) { Width = "640"; }

			// {1} sets only the .MainTable width; the contact table and footer widths stay fixed.
			return XElement.Parse(string.Format("<html xmlns=\"http://www.w3.org/1999/xhtml\"><head><title>{0}</title><meta http-equiv=\"Content-Type\" content=\"text/html; charset=UTF-8\"/><style type=\"text/css\"> body {{font-family: \"Times New Roman\", Times, serif; font-size: 10pt; color: #000000; background-color: #FFFFFF;}} th {{font-family: \"Times New Roman\", Times, serif; font-size: 9pt; font-style:normal; font-weight:bold; border: 1pt black solid; color: #FFFFFF; background-color: #000000;}} p {{margin-top: 0px;}} .MainTable {{font-family: \"Times New Roman\", Times, serif; font-size: 10pt;vertical-align: top; width: {1};}} .ContactTable {{font-family: \"Times New Roman\", Times, serif; font-size: 10pt;vertical-align: top; width: 640;}} .Footer {{vertical-align: bottom; width: 640;font-family: \"Times New Roman\", Times, serif; font-size: 9pt;height: 10in; width: 7.5in; color: #000000; background-color: #FFFFFF;}} .Assignment {{font-family: \"Times New Roman\", Times, serif; font-size: 9pt; font-style: normal; border: 1pt black solid;margin-bottom: 0px;}} .No-Coord {{color: red; text-decoration: line-through;}} .ChangedCoord {{color: darkgoldenrod; font-style: italic;}} .@Nothing {{color: black;}} .OutOfRange {{background-color: orange; text-decoration: underline;}} .manual {{color: blue; text-decoration: none;}}</style></head><body>{2}</body></html>",
				Title.HtmlEncode(),
				Width,
				documentBody.ToString()
			));
		}

		/// <summary>
		/// Chooses the body layout. Values 0, 2, 3, 4 and 10 have their own branches; 1 and every
		/// other value fall to the final branch. Combined layouts join their parts with &lt;p/&gt;
		/// inside a span so the reparsed fragment still has a single root.
		/// </summary>
		private static XElement BuildBodyElement(int intPrintFormat, ref clsCoordination Coord)
		{
			// Normal layout needs only the system collection.
			if (intPrintFormat == 0) // normal
			{
				return Normal_Report_BodyXML(Coord.RFSystemCollection);
			}
			else if (intPrintFormat == 2) // master only
			{
				// Master list alone.
				return Master_Report_BodyXML(Coord);
			}
			else if (intPrintFormat == 3) //master with contacts
			{
				// Coord is passed by ref but only read in the callee.
				return Master_with_Contacts_BodyXML(ref Coord);
			}
			else if (intPrintFormat == 4) //normal and master
			{
				// Master list first, then the normal zone tables.
				return XElement.Parse(string.Format("<span>{0}<p/>{1}</span>", Master_Report_BodyXML(Coord).ToString(), Normal_Report_BodyXML(Coord.RFSystemCollection).ToString()));
			}
			else if (intPrintFormat == 10) // football style
			{
				// Football tables, then the 16 to 51 TV grid, then the FCC listing.
				return XElement.Parse(string.Format("<span>{0}<p/>{1}<p/>{2}</span>", TelexFootballXML(Coord.RFSystemCollection).ToString(), TV_Grid_Row_XML(Coord).ToString(), FCC_Report_BodyXML(Coord.FCCDataCollection).ToString()));
			}
			else // master, normal and FCC report
			{
				// Master, normal and FCC listings in that order.
				return XElement.Parse(string.Format("<span>{0}<p/>{1}<p/>{2}</span>", Master_Report_BodyXML(Coord).ToString(), Normal_Report_BodyXML(Coord.RFSystemCollection).ToString(), FCC_Report_BodyXML(Coord.FCCDataCollection).ToString()));
			}
		}

		/// <summary>
		/// Master list sorted by frequency with the contact details of each system. Interval is the
		/// gap to the previous row, and TV Ch is the broadcast channel the frequency falls in.
		/// </summary>
		private static XElement Master_with_Contacts_BodyXML(ref clsCoordination Coord)
		{
			// If the collection is empty, exit
			if ((Coord.RFSystemCollection.Count) == 0)
			{ return XElement.Parse("<span />"); }

			// Twelve header columns, matched one for one by the row template below. The legend is
			// placed after the table inside the span, and rows are later appended to that table.
			XElement resultsTable = XElement.Parse(string.Format("<span><table class=\"Assignment\" width=\"100%\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><td style=\"border-bottom:solid windowtext 1.0pt\" colspan=\"12\" align=\"center\"><b>{0}</b></td></tr><tr><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>TV Ch</b></td><td style=\"border-bottom:solid windowtext 1.0pt;color: #808080;\" align=\"right\"><b>{1}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"center\"><b>{2}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{3}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{4}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{5}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{6}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{7}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{8}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{9}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{10}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{11}</b></td></tr></table>{12}</span>",
				Properties.Resources.basreportMasterReportBodySortedByFreq,
				Properties.Resources.basreportPrintLineInterval,
				Properties.Resources.basreportPrintLineFrequency,
				Properties.Resources.basreportPrintLineChannel,
				Properties.Resources.basreportPrintLineModel,
				Properties.Resources.basreportPrintLineZone,
				Properties.Resources.basreportPrintLineAssignment,
				Properties.Resources.frmMain_Name,
				Properties.Resources.basreportPrintLinePOC,
				Properties.Resources.basreportPrintLineOrg,
				Properties.Resources.basreportPrintLinePOCPhone,
				Properties.Resources.basreportPrintLinePOCEmail,
				FormatExplanationXML(null)
			));

			// Candidate systems are left out, and rows are sorted ascending by frequency, so each
			// interval is non-negative.
			var Collection = (from clsSystem System in Coord.RFSystemCollection.ToList().Cast<clsSystem>()
												where !(System.isCandidate)
												orderby System.Freq
												select System).ToList();

			// Zero marks "no previous row", so the first row gets an empty interval cell.
			decimal dblPreviousFreq; // to calculate the delta freq 

			dblPreviousFreq = 0.0m;

			// Each row shows the TV channel cell (empty when Channel returns "-1"), the interval,
			// and then the frequency styled by status. The interval uses "###.000", which drops
			// the leading zero: 470.100 followed by 470.350 prints ".250". The hidden white
			// apostrophe goes in front of the channel only when Channel is not null.
			foreach (clsSystem System in Collection)
			{
				// This section creates the HTML code for the results table
				XElement resultItemRow = XElement.Parse(string.Format("<tr>{0}{1}<td class=\"{2}\" style=\"font-size: 10pt;\" align=\"center\"><b>{3}</b></td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{4}{5}</td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{6}</td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{7}</td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{8}</td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{9}</td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{10}</td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{11}</td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{12}</td><td class=\"{2}\" style=\"font-size: 10pt;\" align=\"left\">{13}</td></tr>",
					clsCalculations.Channel(System.Freq, Coord.AnalogBroadcastType) == "-1" ? XElement.Parse("<td/>") : XElement.Parse(string.Format("<td class=\"{0}\" style=\"font - size: 10pt;\" align=\"left\">{1} <strong>{2}</strong></td>", ItemStatusXML(System), clsCalculations.Channel(System.Freq, Coord.AnalogBroadcastType), Coord.TVChannelType(clsCalculations.Channel(System.Freq, Coord.AnalogBroadcastType)))),
					dblPreviousFreq == 0.0m ? XElement.Parse("<td/>") : XElement.Parse(string.Format("<td style=\"font - size: 10pt;color: #808080;\" align=\"right\"><em>{0:###.000}</em></td>", System.Freq - dblPreviousFreq)),
					ItemStatusXML(System),
					System.Freq.ToString("##0.000##"),
					System.Channel != null ? " <span style=\"color: white; font-size: 0pt;\">'</span>" : null,
					System.Channel.HtmlEncode(),
					System.Model_and_Range_Text.HtmlEncode(),
					System.Zone.HtmlEncode(),
					System.Assignment.HtmlEncode(),
					System.Name.HtmlEncode(),
					Coord.ContactCollection.Name(System.ContactID).HtmlEncode(),
					Coord.ContactCollection.Organization(System.ContactID).HtmlEncode(),
					Coord.ContactCollection.Phone(System.ContactID).HtmlEncode(),
					Coord.ContactCollection.Email(System.ContactID).HtmlEncode()
				));

				// Updated after the row is built, so the next interval is measured from this
				// system.
				dblPreviousFreq = System.Freq;
				// Rows go into the header table, not the span, so the legend stays below the
				// table.
				resultsTable.Descendants("table").First().Add(resultItemRow);
			}

			return resultsTable;
		}

		/// <summary>
		/// Master list without contacts: name, model, interval, frequency, channel, zone,
		/// assignment and TV channel per non-candidate system.
		/// </summary>
		private static XElement Master_Report_BodyXML(clsCoordination Coord)
		{
			// If the collection is empty, exit
			if ((Coord.RFSystemCollection.Count) == 0)
			{ return XElement.Parse("<span />"); }

			// Zero means no previous row, so the first interval cell is empty.
			System.Decimal dblPreviousFreq; // to calculate the delta freq 
			dblPreviousFreq = 0;

			// Eight header columns matching the eight cells of each row; the legend follows the
			// table inside the span.
			XElement resultsTable = XElement.Parse(string.Format("<span><table class=\"Assignment\" width=\"100%\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><td style=\"border-bottom:solid windowtext 1.0pt\" colspan=\"8\" align=\"center\"><b>{0}</b></td></tr><tr><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{1}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{2}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;color: #808080;\" align=\"right\"><b>{3}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"center\"><b>{4}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{5}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{6}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{7}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>TV Ch</b></td></tr></table>{8}</span>",
				Properties.Resources.basreportMasterReportBodySortedByFreq,
				Properties.Resources.frmMain_Name,
				Properties.Resources.basreportPrintLineModel,
				Properties.Resources.basreportPrintLineInterval,
				Properties.Resources.basreportPrintLineFrequency,
				Properties.Resources.basreportPrintLineChannel,
				Properties.Resources.basreportPrintLineZone,
				Properties.Resources.basreportPrintLineAssignment,
				FormatExplanationXML(null).ToString()
			));

			// There is no orderby here, so rows and intervals follow the collection's own order,
			// and an interval can be negative if that order is not ascending.
			var Collection = from clsSystem System in Coord.RFSystemCollection.ToList().Cast<clsSystem>()
											 where !System.isCandidate
											 select System;
			// create a list of these, so that datagridview users don't get an error while we build our list
			IEnumerator oRSDR = Collection.ToList().GetEnumerator();

			// Run through the collection of RF Systems, displaying data as needed
			while ((oRSDR.MoveNext()))
			{
				// The interval and TV channel cells are inserted as markup strings, and the whole
				// row is reparsed. The status class from ItemStatusXML styles every cell except
				// the interval.
				XElement resultItemRow = XElement.Parse(string.Format("<tr><td class=\"{0}\" style=\"font-size: 10pt;\" align=\"left\">{1}</td><td class=\"{0}\" style=\"font-size: 10pt;\" align=\"left\">{2}</td>{3}<td class=\"{0}\" style=\"font-size: 10pt;\" align=\"center\"><b>{4}</b></td><td class=\"{0}\" style=\"font-size: 10pt;\" align=\"left\">{5}{6}</td><td class=\"{0}\" style=\"font-size: 10pt;\" align=\"left\">{7}</td><td class=\"{0}\" style=\"font-size: 10pt;\" align=\"left\">{8}</td>{9}</tr>",
					ItemStatusXML((clsSystem)oRSDR.Current),
					((clsSystem)oRSDR.Current).Name != null ? ((clsSystem)oRSDR.Current).Name.HtmlEncode() : string.Empty,
					((clsSystem)oRSDR.Current).Model_and_Range_Text.HtmlEncode(),
					dblPreviousFreq == 0.0m ? "<td/>" : string.Format("<td style=\"font-size: 10pt; color: #808080;\" align=\"right\"><em>{0:###.000}</em></td>", ((clsSystem)oRSDR.Current).Freq - dblPreviousFreq),
					((clsSystem)oRSDR.Current).Freq.ToString("##0.000##"),
					((clsSystem)oRSDR.Current).Channel != null ? "<span style=\"color: white; font-size: 0pt;\">'</span>" : null,
					((clsSystem)oRSDR.Current).Channel != null ? ((clsSystem)oRSDR.Current).Channel.HtmlEncode() : string.Empty,
					((clsSystem)oRSDR.Current).Zone.HtmlEncode(),
					((clsSystem)oRSDR.Current).Assignment.HtmlEncode(),
					clsCalculations.Channel(((clsSystem)oRSDR.Current).Freq, Coord.AnalogBroadcastType) == "-1" ? "<td/>" : string.Format("<td class=\"{0}\" style=\"font-size: 10pt;\" align=\"left\">{1} <strong>{2}</strong></td>", ItemStatusXML((clsSystem)oRSDR.Current), clsCalculations.Channel(((clsSystem)oRSDR.Current).Freq, Coord.AnalogBroadcastType), Coord.TVChannelType(clsCalculations.Channel(((clsSystem)oRSDR.Current).Freq, Coord.AnalogBroadcastType)))
				));

				// Set after the row is built so the next interval is the difference from this
				// system.
				dblPreviousFreq = ((clsSystem)oRSDR.Current).Freq;
				// Appended to the header table inside the span.
				resultsTable.Descendants("table").First().Add(resultItemRow);
			}
			// An empty collection returned a bare span earlier; otherwise this is the table plus
			// the legend.
			return resultsTable;
		}

		/// <summary>
		/// One-row grid for channels 16 to 51 marking each channel "N" when an NTSC entry uses it
		/// and "D" when a DTV entry does.
		/// </summary>
		private static XElement TV_Grid_Row_XML(clsCoordination Coord)
		{
			// Indexed directly by channel number; slots below 16 can be filled but are never
			// printed.
			string[] strTVGrid = new string[53];

			foreach (clsNTSC ntsc in (Coord.NTSCCollection.ToList))
			{
				// Channels above 51 are skipped so they cannot index past the array.
				if (ntsc.Channel <= 51)
				{ strTVGrid[ntsc.Channel] = "N"; }
			}

			foreach (clsDTV dtv in (Coord.DTVCollection.ToList))
			{
				// DTV runs after NTSC, so a channel present in both collections shows "D".
				if (dtv.Channel <= 51)
				{ strTVGrid[dtv.Channel] = "D"; }
			}

			// Fixed header cells for channels 16 to 51; channel 37 alone has a red border.
			string sRow = "<table class=\"Assignment\" width=\"100%\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><td style=\"border:solid windowtext 1.0pt\"><b>16</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>17</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>18</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>19</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>20</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>21</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>22</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>23</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>24</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>25</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>26</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>27</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>28</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>29</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>30</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>31</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>32</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>33</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>34</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>35</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>36</b></td>" +
			"<td style=\"border:solid #FF0000 1.0pt\"><b>37</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>38</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>39</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>40</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>41</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>42</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>43</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>44</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>45</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>46</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>47</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>48</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>49</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>50</b></td>" +
			"<td style=\"border:solid windowtext 1.0pt\"><b>51</b></td>" +
			"</tr><tr>";

			// Runs 16 to 51, giving 36 cells that line up with the 36 header cells above.
			for (int i = 16; i < 52; i++)
			{
				// Unused channels produce an empty cell, which keeps the columns aligned.
				sRow = sRow + string.Format("<td style=\"font - size: 10pt;\">{0}</td>", strTVGrid[i] == null ? string.Empty : strTVGrid[i].ToString());
			}

			sRow = sRow + "</tr></table>";

			// The assembled string is parsed once, so the grid text must stay well formed.
			return XElement.Parse(sRow);
		}

		/// <summary>
		/// Lists nearby broadcast records, headed by the location details of the "Base" record and
		/// sorted by distance.
		/// </summary>
		private static XElement FCC_Report_BodyXML(colBroadcastData FCCDataCollection)
		{
			// If the collection is empty, exit
			if (FCCDataCollection.Count <= 1)
			{ return XElement.Parse("<span id=\"Body\" />"); }

			// The record keyed "Base" supplies the link, city, update date and coordinates for the
			// header.
			clsBroadcastData oBaseRow = FCCDataCollection["Base"]; // the records base or set zero information (row 0)

			// The entry count {9} excludes the base record, so 6 records list as 5. Latitude and
			// longitude use "###.######", up to six decimals with no leading zero. An empty base
			// city is replaced by a default resource string.
			XElement sString = XElement.Parse(string.Format("<table class=\"Assignment\" width=\"100%\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><td style=\"border-bottom:solid windowtext 1.0pt;\" colspan=\"11\" align=\"center\">{0} <b><a href=\"{1}\" target=\"_Blank\">{2}</a></b></td></tr><tr><td style=\"border-bottom:solid windowtext 1.0pt;\" colspan=\"5\" align=\"left\">{3} <b>{4}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" colspan=\"2\" align=\"left\">{5} <b>{6:###.######}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" colspan=\"2\" align=\"left\">{7} <b>{8:###.######}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" colspan=\"2\" align=\"right\"><b>{9}</b> {10}</td></tr><tr><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{11}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"center\"><b>{12}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"center\"><b>{13}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{14}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{15}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{16}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"left\"><b>{17}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"right\"><b>{18}</b></td><td style=\"border-bottom:solid windowtext 1.0pt;\" align=\"right\"><b>{19}</b></td><td/></tr></table>",
					Properties.Resources.basreportPrintLineLocatedNear,
					oBaseRow.URL.OriginalString.HtmlEncode(),
					oBaseRow.City.Length == 0 ? Properties.Resources.basreportFCCDefaultCityString : oBaseRow.City.HtmlEncode(),
					Properties.Resources.basreportPrintLineFCCDataUpdated,
					oBaseRow.FAC_Status_Date,
					Properties.Resources.basreportPrintLineLatitude,
					oBaseRow.Latitude,
					Properties.Resources.basreportPrintLineLongitude,
					oBaseRow.Longitude,
					FCCDataCollection.Count - 1,
					string.Format(Properties.Resources.basreportPrintLineEntriesListed, new string(' ', 1)),
					Properties.Resources.basreportPrintLineDistance,
					Properties.Resources.basreportPrintLineType,
					Properties.Resources.basreportPrintLineChannel,
					Properties.Resources.basreportPrintLineStatus,
					Properties.Resources.basreportPrintLineState,
					Properties.Resources.basreportPrintLineCity,
					Properties.Resources.basreportPrintLineCallSign,
					Properties.Resources.basreportPrintLineERPKw,
					Properties.Resources.basreportPrintLineStatusDate
			));

			// Sorted by distance, then channel, then status, with the base row filtered out by
			// service type.
			var convertedCollection = from clsBroadcastData item in FCCDataCollection.ToList().Cast<clsBroadcastData>()
																orderby item.Distance, item.Channel, item.TV_Dom_Status // Sorted by distance
																where item.ServiceType != "Base"
																select item;
			// ToList fixes the query result before rows are appended.
			foreach (clsBroadcastData oFCCData in convertedCollection.ToList())
			{

				// Selected rows get bold text and a "*" in the first cell, matching the footnote.
				// The call sign is linked only when HasFacilityURL is true. Distance uses "##.0"
				// and ERP uses "#0.00".
				XElement rowString = XElement.Parse(string.Format("<tr><td style=\"{0}\">{1}</td><td style=\"font - size: 10pt;\" align=\"right\"><a href=\"{2}\" target=\"_Blank\">{3:##.0} {4}</a></td><td style=\"font - size: 10pt;' align='enter\">{5}</td><td style=\"font - size: 10pt;' align='enter\"><b>{6}</b></td><td style=\"font - size: 10pt;\" align=\"left\">{7}</td><td style=\"font - size: 10pt;\" align=\"left\">{8}</td><td style=\"font - size: 10pt;\" align=\"left\">{9}</td>{10}<td style=\"font - size: 10pt;\" align=\"right\">{11:#0.00} Kw</td><td style=\"font - size: 10pt;\" align=\"right\">{12}</td><td/></tr>",
						string.Format("{0}", oFCCData.Selected ? "font-weight: bold" : string.Empty),
						oFCCData.Selected ? "*" : string.Empty,
						oFCCData.URL.OriginalString.HtmlEncode(),
						oFCCData.Distance,
						oFCCData.Distance_Unit_of_Measure,
						oFCCData.VSD_Service,
						oFCCData.Channel,
						oFCCData.FAC_Status,
						oFCCData.State.HtmlEncode(),
						oFCCData.City.HtmlEncode(),
						oFCCData.HasFacilityURL ? XElement.Parse(string.Format("<td style=\"font - size: 10pt;\" align=\"left\"><a href=\"{0}\" target=\"_Blank\">{1}</a></td>", oFCCData.FacilityURL.OriginalString.HtmlEncode(), oFCCData.Call_Sign)) : XElement.Parse(string.Format("<td style=\"font - size: 10pt;\" align=\"left\">{0}</td>", oFCCData.Call_Sign)),
						oFCCData.ERP,
						oFCCData.FAC_Status_Date
				));

				// Rows are appended straight to the table root.
				sString.Add(rowString);
			}

			// The table is wrapped in a div with the footnote explaining the asterisk.
			return XElement.Parse(string.Format("<div>{0}<p>Rows marked with \"<strong>*</strong>\" are are considered in this coordination.)</p></div>", sString.ToString()));
		}

		/// <summary>
		/// Groups non-candidate systems by zone and assignment. Each assignment table shows two
		/// systems per row, sorted by frequency, and the legend goes at the end.
		/// </summary>
		private static XElement Normal_Report_BodyXML(colSystem RFSystemCollection)
		{
			// If the collection is empty, exit
			if ((RFSystemCollection.Count) == 0)
			{
				// An empty collection gives an empty span, which the combined layouts embed as-is.
				return XElement.Parse("<span id=\"Body\" />");
			}

			// A neutral root that collects zone headings, tables and breaks in order.
			XElement documentBody = XElement.Parse("<span></span>");
			// First, cycle through all the zones
			foreach (string ZoneName in RFSystemCollection.Zone_List.OrderBy(Zones => Zones).ToList())
			{
				// Zones are sorted alphabetically, and each one gets an underlined heading.
				XElement zoneLineItem = XElement.Parse(string.Format("<p style=\"font-size: large; text-decoration: underline\">{0}: {1}</p>",
											Properties.Resources.basreportPrintLineZone,
											ZoneName.HtmlEncode()));
				documentBody.Add(zoneLineItem);


				//   For each assignment in each zone, make a table
				foreach (string AssignmentName in RFSystemCollection.Assignment_List(ZoneName).OrderBy(Assignments => Assignments).ToList())
				{
					// Starts each assignment table with a heading spanning ten columns, wide
					// enough for two systems.
					XElement tableNameHeader = XElement.Parse(string.Format("<table class=\"Assignment\" width=\"100%\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><th colspan=\"10\">{0}</th></tr></table>",
										AssignmentName.HtmlEncode()));

					//   For each system in the zone which has this assignment, add the row
					int assignmentCount = 0;
					// Holds the row being filled; it is flushed once two systems are in it.
					XElement systemRow = XElement.Parse("<tr/>");

					// Picks the non-candidate systems in this zone and assignment, sorted by
					// frequency.
					var sortedAssignmentList = from Systems in RFSystemCollection.ToList()
																		 where Systems.Assignment == AssignmentName & Systems.Zone == ZoneName & !Systems.isCandidate
																		 orderby Systems.Freq
																		 select Systems;
					foreach (clsSystem currentSystem in sortedAssignmentList)
					{
						// The count decides whether this system starts a row (odd) or completes
						// one (even).
						assignmentCount++;
						// Each system becomes four cells (model, name, channel, frequency) wrapped
						// in a span, because the template needs a single root to parse.
						XElement systemRowItem = XElement.Parse(string.Format("<span><td class=\"{0}\" style=\"border-left: 1 solid black;\">{1}</td><td class=\"{0}\">{2}</td><td class=\"{0}\">{3}{4}</td><td class=\"{0}\"><b>{5}</b></td></span>",
											ItemStatusXML(currentSystem),
											currentSystem.Model_and_Range_Text.HtmlEncode(),
											currentSystem.Name.HtmlEncode(),
											currentSystem.Channel != null ? "<span style=\"color: white; font-size: 0pt;\">'</span>" : null,
											currentSystem.Channel != null ? currentSystem.Channel.HtmlEncode() : string.Empty,
											currentSystem.Freq.ToString("##0.000##")
									));
						// Example with three systems: 1 and 2 share the first row, which is
						// flushed when the count reaches 2; system 3 waits in the fresh row for
						// padding below.
						if (assignmentCount % 2 == 0)
						{
							systemRow.Add(systemRowItem);
							tableNameHeader.Add(systemRow);
							systemRow = XElement.Parse("<tr/>");
						}
						else
						{
							systemRow.Add(systemRowItem);
						}
					}

					// What if there was an odd number, the last row won't have been added, so add it here if needed
					if (systemRow.Elements().Count() > 0)
					{
						// Pads the half-filled last row with four non-breaking-space cells, so an
						// odd count still fills ten columns.
						systemRow.Add(XElement.Parse("<span><td class=\"nothing\" style=\"border-left: 1 solid black;\">&#160;</td><td>&#160;</td><td>&#160;</td><td>&#160;</td></span>"));
						tableNameHeader.Add(systemRow);
					}

					//This is the end of the systemRow table
					documentBody.Add(tableNameHeader);
					// A break separates consecutive assignment tables.
					documentBody.Add(XElement.Parse("<br/>"));
				}

			}

			// Add some information on the meaning of the text being used
			documentBody.Add(FormatExplanationXML());
			// The zone headings, assignment tables and legend, in that order.
			return documentBody;
		}

		/// <summary>
		/// Compact layout per zone: the left table lists each assignment with pairs of frequencies
		/// and their ranges, and the right table repeats only the frequency pairs. Both are placed
		/// side by side.
		/// </summary>
		private static XElement TelexFootballXML(colSystem RFSystemCollection)
		{
			// If the collection is empty, exit
			if ((RFSystemCollection.Count == 0))
			{
				// An empty collection gives an empty span, matching the other bodies.
				return XElement.Parse("<span id=\"Body\" />");
			}

			// Collects each zone's heading, side-by-side tables and break.
			XElement documentBody = XElement.Parse("<span></span>");
			// Cycle through all the zones

			foreach (string ZoneName in RFSystemCollection.Zone_List.OrderBy(Zones => Zones).ToList())
			{
				// Zones are sorted alphabetically, and each one gets an underlined heading.
				XElement zoneLineItem = XElement.Parse(string.Format("<p style=\"font-size: large; text-decoration: underline\">{0}: {1}</p>", Properties.Resources.basreportPrintLineZone, ZoneName.HtmlEncode()));
				documentBody.Add(zoneLineItem);

				//  For each assignment in each zone, make a table
				XElement assignmentTable = XElement.Parse("<table class=\"Assignment\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"/>");

				// Second table per zone, holding frequency pairs only.
				XElement PresetTable = XElement.Parse("<table class=\"Assignment\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"/>");

				// Assignments within the zone are sorted alphabetically.
				foreach (string AssignmentName in RFSystemCollection.Assignment_List(ZoneName).OrderBy(Assignments => Assignments).ToList())
				{
					// For each system in the zone which has this assignment, add the row

					int assignmentCount = 0;
					// Only the first row of an assignment starts with its name cell; rows begun
					// after a pair is flushed contain frequency cells only.
					XElement systemRow = XElement.Parse("<tr/>");
					XElement AssignmentNameColumn = XElement.Parse(string.Format("<td width=\"30\">{0}</td>", AssignmentName.HtmlEncode()));
					systemRow.Add(AssignmentNameColumn);

					// Keeps the odd system's cell and range until its partner arrives or the loop
					// ends.
					string strRangeHolder = string.Empty;
					XElement tCell1 = XElement.Parse("<td/>");
					string strRange = string.Empty;
					XElement tCell2 = XElement.Parse("<td/>");

					var sortedAssignmentList = from Systems in RFSystemCollection.ToList()
																		 where Systems.Assignment == AssignmentName & Systems.Zone == ZoneName & !Systems.isCandidate
																		 orderby Systems.Freq
																		 select Systems;

					// Non-candidate systems are walked in ascending frequency order, two per row.
					foreach (clsSystem currentSystem in sortedAssignmentList)
					{
						assignmentCount++;
						// The even system closes the pair: both frequency cells and a cell holding
						// the two ranges are written to the row, and the same pair goes to the
						// frequencies-only table.
						if (assignmentCount % 2 == 0)
						{
							tCell2 = XElement.Parse(string.Format("<td class=\"{0}\" width=\"50\">{1}</td>",
										ItemStatusXML(currentSystem),
										currentSystem.Freq.ToString("##0.000##")
									));
							strRange = currentSystem.Range;

							systemRow.Add(tCell1);
							systemRow.Add(tCell2);
							// {0} holds the first system's range and is used as both class and
							// text; the cell text is the two ranges run together.
							systemRow.Add(XElement.Parse(string.Format("<td class=\"{0}\" width=\"25\">{0}{1}</td>",
										strRangeHolder,
										strRange)));

							assignmentTable.Add(systemRow);
							// The cells are serialized into the string, so this row gets its own
							// copies.
							PresetTable.Add(XElement.Parse(string.Format("<tr>{0}{1}</tr>", tCell1, tCell2)));
							systemRow = XElement.Parse("<tr/>");
						}
						else
						{
							// The odd system's cell is only held here; it is written when the pair
							// closes or after the loop.
							tCell1 = XElement.Parse(string.Format("<td class=\"{0}\" width=\"50\">{1}</td>",
										ItemStatusXML(currentSystem),
										currentSystem.Freq.ToString("##0.000##")
									));
							strRangeHolder = currentSystem.Range;
						}
					}

					// What if there was an odd number, the last row won't have been added, so add it here if needed
					if (systemRow.Elements().Count() > 0 || assignmentCount % 2 == 1)
					{
						systemRow.Add(tCell1);
						systemRow.Add(XElement.Parse("<td/>"));
						systemRow.Add(XElement.Parse(string.Format("<td width=\"30\">{0}</td>",
									strRangeHolder)));

						assignmentTable.Add(systemRow);
						PresetTable.Add(XElement.Parse(string.Format("<tr>{0}<td/></tr>", tCell1)));
					}
				}
				// The two tables sit in cells of an outer table, with a 50-wide spacer cell
				// between them.
				documentBody.Add(XElement.Parse(string.Format("<table><tr><td>{0}</td><td width=\"50\"/><td>{1}</td></tr></table>", assignmentTable, PresetTable)));
				documentBody.Add(XElement.Parse("<br/>"));
			}

			// Add some information on the meaning of the text being used
			documentBody.Add(FormatExplanationXML());
			// The zone headings, paired tables and legend, in that order.
			return documentBody;
		}
		#endregion

		#region Model_Definition_XML_Method

		/// <summary>
		/// Single-model page: a table of preset frequencies with their channel and TV channel, plus
		/// the model parameters, edition, identifier and intermodulation spacings. The colour shows
		/// the name for a named colour, nothing when the name is "0", otherwise the name as Color
		/// reports it.
		/// </summary>
		private static XElement ModelDefinitionXML(clsSystem Model, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
		{
			// Create the main table
			XElement resultsTable = XElement.Parse(string.Format("<table class=\"Assignment\" width=\"300px\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{0}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{1}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"center\"><b>{2}</b></td></tr></table>",
				Properties.Resources.basreportPrintLineFrequency,
				Properties.Resources.basreportPrintLineChannel,
				Properties.Resources.basreportPrintLineTVChannel
			));

			// Create the rows for our table
			System.Int16 sSloper = 0;
			// Presets are read with 1-based indices from 1 to PresetCount; a count of zero leaves
			// only the header row.
			for (sSloper = 1; sSloper <= (System.Convert.ToInt16(Model.PresetCount)); sSloper++)
			{

				// A TV channel of "-1" (outside any channel) prints as a space.
				XElement resultItemRow = XElement.Parse(string.Format("<tr><td style=\"font-size: 10pt;\" align=\"left\">{0}</td><td style=\"font-size: 10pt;\" align=\"left\">{1}</td><td style=\"font-size: 10pt;\" align=\"center\">{2}</td></tr>",
						Model.PresetFreq(sSloper).ToString("##0.000##"),
						Model.PresetChannel(sSloper),
						clsCalculations.Channel(Model.PresetFreq(sSloper), AnalogBroadcastType) == "-1" ? " " : clsCalculations.Channel(Model.PresetFreq(sSloper), AnalogBroadcastType)
				));

				// Rows are added directly to the table root after the header row.
				resultsTable.Add(resultItemRow);
			}

			//Construct the document body with model details and the table
			string strBody = string.Format("<span>" +
				"<h1><b>{0}</b></h1>" +
				"<p><b>{1}</b></p>" +
				"<p>{2}: <em>{3}</em><br/>" +
				"{4}: <em>{5}</em><br/>" +
				"{6}: <em>{7}</em><p/>" +
				"{8}: <em>{9}</em><br/>" +
				"{10}: <em>{11} MHz</em><br/>" +
				"{12}: <em>{13} MHz</em><br/>" +
				"{14}: <em>{15}</em><br/>" +
				"{16}: <em>{17}</em><br/>" +
				"{18} <em>{19}</em><br/>" +
				"{20} (GUID) <em>{21}</em><br/></p>" +
				"<p>{22}<em>{23}</em><br/>" +
				"{24}<em>{25}</em><br/>" +
				"{26}<em>{27}</em><br/>" +
				"{28}: <em>{29}</em><br/>" +
				"{30}: <em>{31}</em><br/></p>" +
				"{32}<br/>" +
				"{33}</span>",
				Properties.Resources.basreportPrintLineModelParameters,
				Model.Model_and_Range_Text.HtmlEncode(),
				Properties.Resources.basreportPrintLineManufacturerColon,
				Model.Make.HtmlEncode(),
				Properties.Resources.basreportPrintLineModel,
				Model.Model.HtmlEncode(),
				Properties.Resources.basreportPrintLineRange,
				Model.Range.HtmlEncode(),
				Properties.Resources.basreportPrintLineModelColorColon,
				Model.Color.IsNamedColor ? Model.Color.Name : Model.Color.Name == "0" ? string.Empty : Model.Color.Name,
				Properties.Resources.basreportPrintLineLowerRangeLimitColon,
				Model.LowerRangeLimit.ToString("##0.000##"),
				Properties.Resources.basreportPrintLineUpperRangeLimitColon,
				Model.UpperRangeLimit.ToString("##0.000##"),
				Properties.Resources.basreportPrintLineModelEditionColon,
				Model.IsBasicEdition ? Properties.Resources.basreportStrEditionBasic : Properties.Resources.basreportStrEditionProfessional,
				Properties.Resources.basreportPrintLinePresetFrequencyCountColon,
				Model.PresetCount,
				Properties.Resources.basreportPrintLinePrebuiltOrUserDefined,
				Model.IsPrebuilt ? Properties.Resources.basreportStrPrebuilt : Properties.Resources.basreportStrPrebuilt02,
				Properties.Resources.basreportPrintLineModelIdentifier,
				Model.ModelID,
				string.Format("IMD 3 {0}: ", Properties.Resources.basreportPrintLineWordSpacing),
				FormatNumber(Model.IM3),
				string.Format("3 TX IMD 3 {0}: ", Properties.Resources.basreportPrintLineWordSpacing),
				FormatNumber(Model.IM3tx3),
				string.Format("IMD 5 {0}: ", Properties.Resources.basreportPrintLineWordSpacing),
				FormatNumber(Model.IM5),
				Properties.Resources.basreportPrintLineChannelSpacing,
				FormatNumber(Model.Bandwidth),
				Properties.Resources.basreportPrintLinePLLDivisor,
				FormatNumber(Model.FreqStep),
				resultsTable.ToString(),
				Standard_FooterXML().ToString());

			// The title resource gets the encoded model text; the wrapper then encodes the whole
			// title again when placing it.
			string appendTitle = string.Format(Properties.Resources.basreportStrTitle01, Model.Model_and_Range_Text.HtmlEncode());
			return PrintHeaderandStyleXML(XElement.Parse(strBody), appendTitle);
		}
		#endregion

		#region List_of_Models_XML_Method
		/// <summary>
		/// One row per non-candidate preset model, with prebuilt models first, then sorted by make,
		/// model and range. The colour follows the same named, "0" or raw name rule as the model
		/// page.
		/// </summary>
		private static XElement ListOfModelsXML()
		{
			// Build one table row per model
			IEnumerable<string> BuildHTMLString = from clsSystem System in Program.PresetModels.ToList().Cast<clsSystem>()
																						where !System.isCandidate
																						orderby System.IsPrebuilt descending, // put prebuilt models at top here ...
																							System.Make ascending, System.Model ascending, System.Range // sort
																						select string.Format("<tr><td align=\"left\">{0}</td><td align=\"left\">{1}</td><td align=\"left\">{2}</td><td align=\"left\">{3}</td><td align=\"left\">{4}</td><td align=\"left\">{5}</td><td align=\"left\">{6}</td><td align=\"left\">{7}</td><td align=\"left\">{8}</td><td align=\"left\">{9}</td><td align=\"left\">{10}</td><td align=\"left\">{11}</td><td align=\"left\">{12}</td><td align=\"left\">{13}</td><td align=\"left\">{14}</td></tr>",
							System.Make.HtmlEncode(),
							System.Model.HtmlEncode(),
							System.Range.HtmlEncode(),
							System.Color.IsNamedColor ? System.Color.Name : System.Color.Name == "0" ? string.Empty : System.Color.Name,
							System.LowerRangeLimit.ToString("##0.000##"),
							System.UpperRangeLimit.ToString("##0.000##"),
							System.IsBasicEdition ? Properties.Resources.basreportStrEditionBasic : Properties.Resources.basreportStrEditionProfessional,
							System.PresetCount,
							System.IsPrebuilt ? Properties.Resources.basreportStrPrebuilt03 : Properties.Resources.basreportStrPrebuilt02,
							System.isUHF ? "UHF" : "VHF",
							System.BandwidthString,
							System.IM3String,
							System.IM3TX3String,
							System.IM5String,
							System.ModelID);

			// Convert the returns to a string for rendering use
			System.Text.StringBuilder tableBody = new System.Text.StringBuilder();
			// Rows are concatenated into one string and inserted at {11}; the closing table and
			// span tags are appended after string.Format and before parsing.
			foreach (string tableRow in BuildHTMLString)
			{
				tableBody.Append(tableRow);
			}

			// Create the main table with its headings and add the rows to the body
			return PrintHeaderandStyleXML(XElement.Parse(string.Format("<span><h1><b>{0}</b></h1><table class=\"Assignment\" width=\"100%\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{1}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{2}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{3}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{4}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{5}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{6}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{7}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{8}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{9}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>VHF/UHF</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>{10}</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>IMD 3</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>IMD 3 TX 3rd</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>IMD 5</b></td><td style=\"border-bottom:solid windowtext 1.0pt\" align=\"left\"><b>Guid</b></td></tr>{11}",
				Properties.Resources.basreportPrintLineListOfModels,
				Properties.Resources.basreportPrintLineManufacturerColon,
				Properties.Resources.basreportPrintLineModel,
				Properties.Resources.basreportPrintLineRange,
				Properties.Resources.basreportPrintLineColor,
				Properties.Resources.basreportPrintLineStartFreq,
				Properties.Resources.basreportPrintLineEndFreq,
				Properties.Resources.basreportPrintLineEdition,
				Properties.Resources.basreportPrintLineNoOfPresets,
				Properties.Resources.basreportPrintLinePrebuilt,
				Properties.Resources.basreportPrintLineBandWidth,
				tableBody.ToString()) + "</table></span>"), Properties.Resources.basreportStrTitle02);
		}
		#endregion

		#region TV_Channel_Chart
		/// <summary>
		/// Two-column chart of every analog channel for the current broadcast type, showing
		/// frequency span, picture, colour and sound for each.
		/// </summary>
		private static XElement TV_Channel_ChartXML()
		{
			// The chart follows the singleton coordination's broadcast type, not a passed-in one.
			clsCoordination Coord = clsCoordination.GetSingleton();

			// Create the main table and add in headings
			XElement Body = XElement.Parse(string.Format("<span><div style=\"text-align: center;\"><h1><b>{0}</b></h1></div><table class=\"Assignment\" width=\"100%\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"><b>{1}</b></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"><b>{2}</b></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"><b>{3}</b></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"><b>{4}</b></th><th style=\"border-top-style: none; border-bottom-style: none; border-right: 1pt black solid; border-left: 1pt black solid;\"></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"><b>{1}</b></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"><b>{2}</b></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"><b>{3}</b></th><th style=\"border-bottom:solid windowtext 1.0pt\" align=\"Center\"><b>{4}</b></th></tr></table></span>",
				string.Format(Properties.Resources.basreportPrintLineBroadcastFrequencyChart, Coord.AnalogBroadcastTypeName),
				Properties.Resources.basreportPrintLineChannel,
				Properties.Resources.basreportPrintLineVideo,
				Properties.Resources.basreportPrintLineColor,
				Properties.Resources.basreportPrintLineSound));

			// Get_All_Channels replaces the empty collection with every channel for that type.
			colNTSC Coll = new colNTSC(Coord.AnalogBroadcastType);
			Coll = Coll.Get_All_Channels;

			//  Channels
			clsNTSC tChannel = null;
			string strChannel1 = null;
			string strFreq1 = null;
			string strPicture1 = null;
			string strColor1 = null;
			string strSound1 = null;
			string strChannel2 = null;
			string strFreq2 = null;
			string strPicture2 = null;
			string strColor2 = null;
			string strSound2 = null;

			// Rows run from x = 0 to floor(Count/2)+1. With 10 channels, the left column shows
			// indexes 0 to 5 (x < 6), the right column shows 6 to 9 (y = x + 6), and the last rows
			// are blank. With 11 channels, the left shows 0 to 5 and the right 6 to 10.
			for (int x = 0; x <= Math.Floor((double)Coll.Count / 2) + 1; x++)
			{
				//rows
				//cell 1
				if (x < (Coll.Count / 2 + 1))
				{
					tChannel = Coll[x];
					strChannel1 = tChannel.Channel_String;
					strFreq1 = string.Format("{0}-{1}", tChannel.LowBound, tChannel.HighBound);
					strPicture1 = tChannel.Picture.ToString(CultureInfo.CurrentCulture);
					strColor1 = tChannel.Color.ToString(CultureInfo.CurrentCulture);
					strSound1 = tChannel.Sound.ToString(CultureInfo.CurrentCulture);
				}
				else
				{
					// A single space, not an empty string, keeps the blank cells present.
					strChannel1 = " ";
					strFreq1 = " ";
					strPicture1 = " ";
					strColor1 = " ";
					strSound1 = " ";
				}
				//cell 2
				int y = (x + (int)Math.Floor((double)Coll.Count / 2) + 1);
				if (y < Coll.Count)
				{
					tChannel = Coll[y];
					strChannel2 = tChannel.Channel_String;
					strFreq2 = string.Format("{0}-{1}", tChannel.LowBound, tChannel.HighBound);
					strPicture2 = tChannel.Picture.ToString(CultureInfo.CurrentCulture);
					strColor2 = tChannel.Color.ToString(CultureInfo.CurrentCulture);
					strSound2 = tChannel.Sound.ToString(CultureInfo.CurrentCulture);
				}
				else
				{
					strChannel2 = " ";
					strFreq2 = " ";
					strPicture2 = " ";
					strColor2 = " ";
					strSound2 = " ";
				}

				// Add those items to the Body
				XElement tChannelRow = XElement.Parse(string.Format("<tr><td style=\"font-size: 10pt;\" align=\"Center\">{0}</td><td style=\"font-size: 10pt;\" align=\"Center\">{1}</td><td style=\"font-size: 10pt;\" align=\"Center\">{2}</td><td style=\"font-size: 10pt;\" align=\"Center\">{3}</td><td style=\"font-size: 10pt;\" align=\"Center\">{4}</td><td style='border-top-style: none; border-bottom-style: none; border-right: 1pt black solid; border-left: 1pt black solid;'> </td><td style=\"font-size: 10pt;\" align=\"Center\">{5}</td><td style=\"font-size: 10pt;\" align=\"Center\">{6}</td><td style=\"font-size: 10pt;\" align=\"Center\">{7}</td><td style=\"font-size: 10pt;\" align=\"Center\">{8}</td><td style=\"font-size: 10pt;\" align=\"Center\">{9}</td></tr>",
						strChannel1, strFreq1, strPicture1, strColor1, strSound1, strChannel2, strFreq2, strPicture2, strColor2, strSound2));

				// Rows go into the table directly under the span, after the heading row.
				Body.Element("table").Add(tChannelRow);
			}

			// The chart body is wrapped with the standard head, style and a resource title.
			return PrintHeaderandStyleXML(Body, Properties.Resources.basreportStrTitle03);
		}
		#endregion

		#region Common_XML_Fragments

		/// <summary>
		/// Values under 1 print as kHz with up to two decimals (0.0125 becomes "12.5 KHz"); 1 and
		/// above print as MHz with three to five decimals (1.5 becomes "1.500 MHz"). Zero and
		/// negative values take the kHz branch, and zero formats to an empty number before " KHz".
		/// </summary>
		private static string FormatNumber(decimal Value)
		{
			string strFreq = null;
			if ((Value < decimal.One))
			{
				strFreq = ((Value * 1000)).ToString("##.##") + " KHz";
			}
			else
			{
				strFreq = Value.ToString("##0.000##") + " MHz";
			}

			return strFreq;
		}

		/// <summary>
		/// Standard echo footer for printouts
		/// </summary>
		/// <returns>a string containing tags and text</returns>
		private static XElement Standard_FooterXML()
		{
			// The edition label shown in the footer line.
			clsPlusManaged PlusManaged = clsPlusManaged.GetSingleton();
			string Edition = null;
			// Demo is checked first, so a demo install shows as demo even if it is also
			// professional.
			if (PlusManaged.IsDemo)
			{
				Edition = Properties.Resources.basreportStrEditionDemo;
			}
			else if (PlusManaged.IsProfessional)
			{
				Edition = Properties.Resources.clsPlusManagedProfessionalEdition;
			}
			else
			{
				Edition = Properties.Resources.clsPlusManagedBasicEdition;
			}

			return XElement.Parse(string.Format("<div><hr/><font size=\"2\">{0}<br/>{1}<br/>{2}<a href=\"http://www.contoso-audio.example\">Contoso Audio</a>{3}</font></div>",
				string.Format(Properties.Resources.basreportStandardFooterL1, DateTime.Now.ToLongDateString(), DateTime.Now.ToLongTimeString()),
				string.Format(Properties.Resources.basreportStandardFooterL2, Application.ProductVersion, Edition),
				Properties.Resources.basreportStandardFooterCopyright,
				string.Format(Properties.Resources.basreportStandardFooterAllRightsReserved, DateTime.Now.Year)
			));
		}

		#region Explanation_Functions
		// Depending on the style of the system returns a style attribute class definition to return
		private static string ItemStatusXML(clsSystem System)
		{
			// Maps a system's coordination status to a CSS class from the style block; other
			// statuses get "nothing".
			string strStatus = null;
			if (System.Status == clsSystem.CoordStatus.CHANGED)
			{
				strStatus = "ChangedCoord";
			}
			else if (System.Status == clsSystem.CoordStatus.NOT_COORDINATED)
			{
				strStatus = "No-Coord";
			}
			else if (System.Status == clsSystem.CoordStatus.MANUALLY_ACCEPTED)
			{
				strStatus = "manual";
			}
			else
			{
				strStatus = "nothing";
			}

			// The range check runs only when both limits are non-zero, and it overrides the
			// status. Example: limits 470 to 608 with a frequency of 614 give "OutOfRange" even
			// when the status is CHANGED.
			if (System.LowerRangeLimit != 0.0m && System.UpperRangeLimit != 0.0m)
			{
				if (System.Freq < System.LowerRangeLimit || System.Freq > System.UpperRangeLimit)
				{
					strStatus = "OutOfRange";
				}
			}
			return strStatus;
		}

		private static string PPAddressLine()
		{
			// Joins two registration address fields; Trim then TrimEnd(',') removes the trailing
			// separator when the second is empty, so "Main St, " becomes "Main St". The caller
			// encodes the result.
			clsPlusManaged PlusManaged = clsPlusManaged.GetSingleton();
			//                                                              address1        , address3
			return string.Format("{0}, {1}", PlusManaged.Reg_Address1, PlusManaged.Reg_Address3).Trim().TrimEnd(',');
		}

		/// <summary>
		/// Passing null, the default, gives the full legend; any other argument returns an empty
		/// paragraph, and its content is not used.
		/// </summary>
		private static XElement FormatExplanationXML(XElement xmlFragment = null)
		{
			XElement bodyText = XElement.Parse("<p/>");

			if (xmlFragment == null) // If the xmlFragment is Null, it means we want the complete version
			{
				// Each legend span uses the same class names as ItemStatusXML, so the legend looks
				// like the rows it explains. Placeholder {3} repeats the lead-in text before each
				// item after the first.
				bodyText = XElement.Parse(string.Format("<p style=\"font-size: 8pt\">{0} <span class=\"No-Coord\">{1}</span> {2}  {3} <span class=\"ChangedCoord\">{4}</span> {5}  {3} <span class=\"OutOfRange\">{6}</span> {7}  {3} <span class=\"manual\">{8}</span> {9} </p>",
					Properties.Resources.basreportPrintLineItemPrinted1,
					Properties.Resources.basreportPrintLineItemPrintedRedST,
					Properties.Resources.basreportPrintLineItemPrintedNotCoordinated,
					Properties.Resources.basreportPrintLineItemPrinted1,
					Properties.Resources.basreportPrintLineItemPrintedYellowItalics,
					Properties.Resources.basreportPrintLineItemPrintedNewFreqs,
					Properties.Resources.basreportPrintLineItemPrintedUnderlineOrange,
					Properties.Resources.basreportPrintLineItemPrintedOutofRange,
					Properties.Resources.basreportPrintLineItemPrintedBlue,
					Properties.Resources.basreportPrintLineItemPrintedManuallyAccepted));
			}

			// Either the styled legend paragraph or an empty one.
			return bodyText;
		}
		#endregion
		#endregion
	}
}
