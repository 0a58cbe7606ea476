/*
 * Builds a PDF report comparing a set of bridge-deck alternatives. Chap0501 is the entry point: it
 * stores the deck list and the paired weather and chloride images, opens an iTextSharp document
 * with a page-event handler, adds metadata, and calls DoLoadDocument. DoLoadDocument writes a
 * heading and a data table for member geometry, then a heading and a table for materials, and then
 * one caption-and-image pair per alternative. setMemberType and setMaterials turn the deck list
 * into string grids whose row 0 is the header, and DoCreateTable renders those grids.
 * PdfPageEvents stamps a title at the top and a page number at the bottom of every page.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using BYOBServiceLibrary;
using BYOBServiceInputsSets;
using static BYOBServiceInputsSets.BridgeDeck;

namespace BYOBServiceInputSets
{
    public class pdfreport
    {

        /// <summary>
        /// Because LetterUS is 0, menShowPaperSize starts as LetterUS until something assigns it.
        /// </summary>
        public enum PaperSize : int
        {
            LetterUS = 0,  // set to 0 since it is most commonly used
            LegalUS,
            A4,
            _COUNT    // needs to be last for int arithmetic
        }
        /// <summary>
        /// Multiplies the usable page-width percentage in DoCreateTable. A value of zero or less
        /// makes the tables fall back to 100 percent width.
        /// </summary>
        private float mfWidthScaleFactor = 1.0f;
        /// <summary>
        /// Chap0501 sets this field before any other step. The table builders, the caption loop and
        /// DoAddMetaData all read it, so they depend on Chap0501 having run first.
        /// </summary>
        private BridgeDeckList listMe;
        private PaperSize menShowPaperSize;
        private bool mbApplyAlternatingColors;
        private Boolean metricSelected;
        private bool ClpercentSelected;
        /// <summary>
        /// Chap0501 fills this through assign_Units. setMemberType reads its lengthtype to label
        /// the dimension and cover column headers.
        /// </summary>
        Units unitme = new Units();
        /// <summary>
        /// Chap0501 appends to this list and to ClPics without clearing them first. Entry i of each
        /// list belongs to DeckList[i], so the two lists must stay the same length and in the same
        /// order.
        /// </summary>
        private List<Bitmap> WeatherPics = new List<Bitmap>();
        private List<Bitmap> ClPics = new List<Bitmap>();

        /// <summary>
        /// clpics must have at least as many entries as weatherPics, because the loop indexes it
        /// with the weatherPics count. DeckList must also have at least that many entries for the
        /// caption loop in DoLoadDocument.
        /// </summary>
        public bool Chap0501(BridgeDeckList listme, List<Bitmap> weatherPics, List<Bitmap> clpics, String sFilePDF)
        {
            listMe = listme;
            for (int j = 0; j < weatherPics.Count; j++)
            {
                WeatherPics.Add(weatherPics[j]);
                ClPics.Add(clpics[j]);
            }
            bool bOk = false;
            // The caller's unit system is cached here and passed on to unitme. Units therefore
            // have to be chosen on the list before the report is generated.
            metricSelected = listme.unitSystem.metricselected;
            ClpercentSelected = listme.unitSystem.ClPercentSelected;
            unitme.assign_Units(metricSelected, ClpercentSelected);

            iTextSharp.text.Rectangle tmpSize = DoCvtToPageSize(menShowPaperSize);

            // step 1: creation of a document-object
            Document document = new Document(PageSize.Letter);
            // Close runs below both after success and after a caught DocumentException or
            // IOException, so a partial file is still finalized. bOk stays false in the failure
            // case.
            try
            {
                // step 2: we create a writer that listens to the document
                PdfWriter writer = PdfWriter.GetInstance(document,
                    new FileStream(sFilePDF, FileMode.Create));
                // The handler is attached before document.Open, so its OnOpenDocument runs first
                // and sets up the font and content byte that OnEndPage uses on every page.
                writer.PageEvent = new PdfPageEvents();

                // step 3: Add some metadata
                DoAddMetaData(document);

                // step 4: we open the document
                document.Open();

                // step 5: create and populate the document content
                DoLoadDocument(document, writer, sFilePDF);

                // all okay
                bOk = true;
            }
            catch (DocumentException)
            {
                // deal with iTextSharp document errors
            }
            catch (IOException)
            {
                // deal with file IO errors
            }

            // cleanup
            document.Close();
            // This is true once every step above has finished without a caught exception.
            // DoLoadDocument's own return value is not checked here; its failure shows up only as
            // a message paragraph inside the PDF.
            return bOk;
        }

        /// <summary>
        /// The third argument is the output PDF path passed on from Chap0501. Its length check only
        /// guards against an empty string. Any exception inside is swallowed, and the method then
        /// adds a failure paragraph instead of report content.
        /// </summary>
        private Boolean DoLoadDocument(Document document, PdfWriter writer, string sXmlStoreFile)
        {
            Boolean bOk = false;
            try
            {
                if (sXmlStoreFile.Length > 0)
                {
                    // This event object is only configured locally; it is not the handler attached
                    // to the writer in Chap0501.
                    XmlStoreEvent pageEvent = new XmlStoreEvent();

                    // configure the pageEvent handler with some custom properties
                    DoConfigPageEventHandler(pageEvent);

                    // we'll use this font variable to create our other fonts from..
                    // this gives all the fonts the same look and feel..
                    iTextSharp.text.Font baseFont = new iTextSharp.text.Font();
                    // These settings give 18-point bold Times-Roman for the section headings.
                    // Later the same Font object is changed to 12-point underlined for the
                    // per-alternative captions.
                    float fontSize = 18;
                    int iStyle = iTextSharp.text.Font.NORMAL;
                    iStyle |= iTextSharp.text.Font.BOLD;
                    baseFont = FontFactory.GetFont("Times-Roman", fontSize, iStyle);

                    // Paragraphs are kind of a catchall element for iTextSharp..
                    // I want the paragraph centered,
                    Chunk chunk = new Chunk("Project Info.", baseFont);
                    Phrase paraPhrase = new Phrase(chunk);
                    Paragraph para = new Paragraph();

                    // The chunk is wrapped in an inner Paragraph. The outer paragraph then carries
                    // the centering and the 6-point spacing.
                    para.Add(new Paragraph(chunk));

                    // Align our paragraph to the center of the document
                    para.Alignment = Element.ALIGN_CENTER;
                    para.SpacingAfter = 6f;
                    document.Add(para);
                    float[] fltWidths;
                    // These are relative column weights for the five member-type columns. They sum
                    // to 85, so the first column takes 20/85, about 23.5 percent, of the table
                    // width.
                    fltWidths = new float[5] { 20f, 15f, 15f, 20f, 15f };
                    DoCreateTable(document, setMemberType(), fltWidths);
                    chunk = new Chunk("Materials", baseFont);
                    paraPhrase = new Phrase(chunk);
                    // The same Paragraph object is cleared and refilled for each heading.
                    // document.Add has already placed the earlier content, so reusing the object
                    // does not change what was written.
                    para.Clear();

                    para.Add(paraPhrase);
                    para.SpacingAfter = 6f;
                    para.SpacingBefore = 12f;
                    document.Add(para);

                    // These six weights match the six columns built by setMaterials, since
                    // SetWidths needs one weight per column.
                    fltWidths = new float[6] { 20f, 10f, 10f, 15f, 15f, 15f };
                    DoCreateTable(document, setMaterials(), fltWidths);
                    chunk = new Chunk("Weather & Chloride Surface Conc.", baseFont);
                    paraPhrase = new Phrase(chunk);
                    para.Clear();
                    para.Add(paraPhrase);
                    para.SpacingAfter = 6f;
                    para.SpacingBefore = 12f;
                    document.Add(para);
                    //--------------------
                    PdfContentByte cb = writer.DirectContent;
                    baseFont.Size = 12;
                    baseFont.SetStyle(iTextSharp.text.Font.UNDERLINE);
                    // This single-column borderless table stacks a caption cell above an image
                    // cell for each alternative, so each caption and its picture stay in one flow.
                    PdfPTable table = new PdfPTable(1);
                    table.DefaultCell.BorderWidth = 0;
                    table.DefaultCell.HorizontalAlignment = Element.ALIGN_CENTER;
                    // On Letter paper (612 points wide) with iTextSharp's default 36-point
                    // margins, this gives 612 − 72 = 540 points of text width.
                    float totalWidth = document.PageSize.Width - document.RightMargin - document.LeftMargin;
                    table.TotalWidth = (totalWidth);
                    table.WidthPercentage = 100;
                    table.DefaultCell.Padding = 1;
                    //------------------
                    for (int i = 0; i < WeatherPics.Count; i++)
                    {
                        chunk = new Chunk(listMe.DeckList[i].Proj.analysisName, baseFont);
                        paraPhrase = new Phrase(chunk);
                        para.Clear();
                        para.Add(paraPhrase);
                        para.SpacingAfter = 3;
                        para.SpacingBefore = 3;
                        // Combine places the weather image and the chloride image side by side. It
                        // disposes both inputs in its finally block, so each pair can be combined
                        // only once.
                        Bitmap combinedBitmap = Combine(new List<Bitmap> { WeatherPics[i], ClPics[i] });

                        // The bitmap is encoded to PNG in memory, and iTextSharp builds its image
                        // from those bytes.
                        MemoryStream png = new MemoryStream();
                        combinedBitmap.Save(png, ImageFormat.Png);
                        iTextSharp.text.Image imageWeahter = iTextSharp.text.Image.GetInstance(png.ToArray());
                        // The image is scaled to fit within the text width and at most 200 points
                        // of height, keeping its aspect ratio.
                        imageWeahter.ScaleToFit(document.PageSize.Width - document.LeftMargin - document.RightMargin, 200);
                        imageWeahter.Alignment = iTextSharp.text.Image.ALIGN_LEFT;
                        // The caption uses the 12-point underlined font set above. It is added as
                        // its own row, directly before the matching image row.
                        table.AddCell(new Phrase(listMe.DeckList[i].Proj.analysisName, baseFont));
                        table.AddCell(imageWeahter);

                    }
                    //-----------------

                    document.Add(table);
                    bOk = true;
                }
            }
            catch (Exception e)
            {
                // don't do anything...OK is already false
            }

            // This is reached both after an exception and when the path is empty. The paragraph
            // names that path.
            if (!bOk)
            {
                document.Add(new Paragraph("Failed to load data from" + sXmlStoreFile));
            }

            return bOk;
        }

        /// <summary>
        /// The output width is the sum of the input widths and its height is the tallest input. For
        /// example, images of 400×300 and 500×250 produce a 900×300 bitmap. Images are drawn left
        /// to right on a white background. Every input is disposed on return or failure, and on
        /// failure the partly built result is disposed before the exception is rethrown.
        /// </summary>
        public static Bitmap Combine(List<Bitmap> images)
        {
            Bitmap tempBitmap = null;
            try
            {
                var width = 0;
                var height = 0;

                foreach (var image in images)
                {
                    // This loop measures each image to work out the canvas size before anything is
                    // drawn.
                    var tempImage = new Bitmap(image);
                    width += tempImage.Width;
                    height = tempImage.Height > height ? tempImage.Height : height;
                }

                tempBitmap = new Bitmap(width, height);

                using (var g = Graphics.FromImage(tempBitmap))
                {
                    g.Clear(Color.White);
                    var localWidth = 0;
                    foreach (var image in images)
                    {
                        // Each image keeps its own size and starts where the previous one ended,
                        // with its top at 0. Shorter images therefore leave white space below
                        // them.
                        g.DrawImage(image, new System.Drawing.Rectangle(localWidth, 0, image.Width, image.Height));
                        localWidth += image.Width;
                    }
                }

                return tempBitmap;
            }
            catch (Exception ex)
            {
                if (tempBitmap != null)
                    tempBitmap.Dispose();

                throw ex;
            }
            finally
            {
                foreach (var image in images)
                    image.Dispose();
            }
        }

        /// <summary>
        /// Returns false only when document is null. The row count comes from DeckList.Count() + 1
        /// rather than from the grid itself, so dataPassed must have been built from the same list
        /// with a header in row 0, as setMemberType and setMaterials do. colWidth needs one weight
        /// per grid column for SetWidths.
        /// </summary>
        private Boolean DoCreateTable(Document document, string[,] dataPassed, float[] colWidth)
        {
            Boolean bOk = true;

            if (document != null)
            {
                // create the table, render each row and add the contents.
                // first, we'll create some fonts so we can use them in the table
                int iFontType = 0;

                int iNumRows = 0;
                int iNumCols = 0;



                iNumRows = listMe.DeckList.Count() + 1;
                iNumCols = dataPassed.GetLength(1);

                if (iNumRows > 0)
                {
                    if (iNumCols > 0)
                    {
                        // create the PdfPTable and populate the header rows
                        PdfPTable tableObj = new PdfPTable(iNumCols);
                        tableObj.DefaultCell.Padding = 3;
                        float[] widths = colWidth;

                        // With zero page-border widths and the default scale factor of 1.0, this
                        // gives a width percentage of 100.
                        float TotalPageWidthPercent = 100.0f - (document.PageSize.BorderWidthLeft + document.PageSize.BorderWidthRight);
                        if ((mfWidthScaleFactor <= 0.0f) || (TotalPageWidthPercent == 0.0f))
                        {
                            tableObj.WidthPercentage = 100.0f;
                        }
                        else
                        {
                            tableObj.WidthPercentage = (TotalPageWidthPercent * mfWidthScaleFactor);
                        }
                        tableObj.SetWidths(widths);

                        // iFontType stays 0, so every cell, header included, uses Times Roman.
                        iTextSharp.text.Font[] fonts = new iTextSharp.text.Font[2];
                        fonts[0] = FontFactory.GetFont(FontFactory.TIMES_ROMAN);
                        fonts[1] = FontFactory.GetFont(FontFactory.HELVETICA);

                        tableObj.DefaultCell.BorderWidth = 1;
                        tableObj.DefaultCell.HorizontalAlignment = Element.ALIGN_CENTER;
                        // header row
                        for (int col = 0; col < iNumCols; col++)
                        {
                            Phrase nextPhrase = new Phrase(new Chunk(dataPassed[0, col], fonts[iFontType]));
                            tableObj.AddCell(nextPhrase);
                        }
                        // Marking one header row makes iTextSharp repeat the first row whenever
                        // the table continues on a new page.
                        tableObj.HeaderRows = 1;
                        // rest of rows..
                        for (int row = 1; row < iNumRows; row++)
                        {
                            // When alternating colors are on, odd data rows get a 0.9 gray fill.
                            // The fill is reset to 1.0 after that row's cells so the next row
                            // starts unfilled.
                            if (mbApplyAlternatingColors)
                            {
                                if ((row % 2) == 1)
                                {
                                    tableObj.DefaultCell.GrayFill = 0.9f;
                                }
                            }
                            for (int col = 0; col < iNumCols; col++)
                            {
                                Phrase nextPhrase = new Phrase(new Chunk(dataPassed[row, col], fonts[iFontType]));
                                tableObj.AddCell(nextPhrase);
                            }

                            if (mbApplyAlternatingColors)
                            {
                                if ((row % 2) == 1)
                                {
                                    tableObj.DefaultCell.GrayFill = 1.0f;
                                }
                            }
                        }
                        document.Add(tableObj);
                    }
                }


            }
            else
            {
                bOk = false;
            }

            return bOk;
        }

        /// <summary>
        /// The grid has one row per deck plus a header. When the list is empty, only the 1×6 grid
        /// comes back, with null cells.
        /// </summary>
        private string[,] setMaterials()
        {
            int recordCount = 0;
            recordCount = listMe.DeckList.Count();
            string[,] dataPassed = new string[recordCount + 1, 6];
            int currentRecord = 0;

            // set up alternative names and other inputes
            if (recordCount > 0)
            {
                dataPassed[0, 0] = "Alternative Name";
                dataPassed[0, 1] = "Descr.";
                dataPassed[0, 2] = "w/cm";
                dataPassed[0, 3] = "SCMs";
                dataPassed[0, 4] = "Inhib.";
                dataPassed[0, 5] = "Reinf.";
                for (int i = 0; i < recordCount; i++)
                {
                    dataPassed[i + 1, 0] = listMe.DeckList[i].Proj.analysisName;
                    dataPassed[i + 1, 1] = listMe.DeckList[i].Proj.analysisDescription;
                    dataPassed[i + 1, 2] = listMe.DeckList[i].Concrete.W_to_cm.getpercent().ToString();
                    // Each supplementary cementitious material with a positive percentage is
                    // appended as "(type-percent%) ". For example, one SCM at 20 percent gives
                    // "(type-20%) ". The cell starts as null, and string concatenation treats null
                    // as empty. If no percentage is above zero, the cell stays null.
                    for (int j = 0; j < listMe.DeckList[i].Concrete.Cmlist.getCount(); j++)
                    {
                        if (listMe.DeckList[i].Concrete.Cmlist.CMList[j].getpercent() > 0.0)
                        {
                            dataPassed[i + 1, 3] = dataPassed[i + 1, 3] + "(" + listMe.DeckList[i].Concrete.Cmlist.CMList[j].scm.getSCMType() + "-" + listMe.DeckList[i].Concrete.Cmlist.CMList[j].getpercent() + "%) ";
                        }
                    }
                    dataPassed[i + 1, 4] = listMe.DeckList[i].Inhibitor.CorrosionInhibitorName;
                    dataPassed[i + 1, 5] = listMe.DeckList[i].Steel.getType();
                }
            }

            return dataPassed;
        }
        /// <summary>
        /// The grid has five columns: name, member type, dimension, clear cover and location.
        /// </summary>
        private string[,] setMemberType()
        {
            int recordCount = 0;
            UnitConversion converter = new UnitConversion();
            recordCount = listMe.DeckList.Count();
            string[,] dataPassed = new string[recordCount + 1, 5];
            int currentRecord = 0;
            // set up alternative names and other inputes
            if (recordCount > 0)
            {
                dataPassed[0, 0] = "Alternative Name";
                dataPassed[0, 1] = "Member Type";
                dataPassed[0, 2] = "Dimension (" + unitme.lengthtype + ")";
                dataPassed[0, 3] = "Clear Cover (" + unitme.lengthtype + ")";
                dataPassed[0, 4] = "Location";
                for (int i = 0; i < recordCount; i++)
                {
                    dataPassed[i + 1, 0] = listMe.DeckList[i].Proj.analysisName;
                    // Only three member types get a label. Any other value leaves the cell null.
                    switch ((cMemberType)listMe.DeckList[i].description.memberType)
                    {
                        case cMemberType.CONC_DECK_MEMBER_TYPE: { dataPassed[i + 1, 1] = "Deck/Wall"; break; }
                        case cMemberType.CONC_CIRC_REINF_CONC_COL_MEMBER_TYPE: { dataPassed[i + 1, 1] = "Circ. Column"; break; }
                        case cMemberType.CONC_RECT_REINF_CONC_COL_MEMBER_TYPE: { dataPassed[i + 1, 1] = "Rect. Column"; break; }
                    }
                    // Results are rounded to one decimal place normally and to three when metric
                    // is selected.
                    int showDigits = 1;
                    if (metricSelected)
                    {
                        showDigits = 3;
                    }
                    // The first mesh dimension coordinate is converted, divided by 1000 and
                    // rounded. For example, a converted value of 2540 becomes 2.54, which shows as
                    // 2.5 with one digit or 2.54 with three.
                    dataPassed[i + 1, 2] = Math.Round(converter.ConvertToEnglish(metricSelected, "length", listMe.DeckList[i].description.meshme.Dimensions.coord[0]) / 1000, showDigits).ToString();
                    dataPassed[i + 1, 3] = Math.Round(converter.ConvertToEnglish(metricSelected, "length", listMe.DeckList[i].description.cover) / 1000, showDigits).ToString();
                    dataPassed[i + 1, 4] = listMe.DeckList[i].description.projectLocation;
                }
            }

            return dataPassed;
        }
        private void DoConfigPageEventHandler(XmlStoreEvent pageEvent)
        {
            pageEvent.PageTitle = "BYOBService Report";
            pageEvent.PageNumberFormat = "Page {0}";
            // These settings apply to the XmlStoreEvent created in DoLoadDocument. The page text
            // actually drawn comes from PdfPageEvents.
            pageEvent.PageNumberStartingValue = 0;
        }

        /// <summary>
        /// Chap0501 calls this before document.Open, because iTextSharp accepts title, subject,
        /// author and header entries only before the document is opened. The values come from
        /// listMe.descript.
        /// </summary>
        private Boolean DoAddMetaData(iTextSharp.text.Document document)
        {
            Boolean bOk = true;

            if (document != null)
            {
                // add in some meta information
                document.AddTitle(listMe.descript.analysisName);
                document.AddSubject(listMe.descript.analysisDescription);
                document.AddCreator("BYOBService");
                document.AddAuthor(listMe.descript.Engineer);

                // put a custom header in
                document.AddHeader("Expires", "0");
            }
            else
            {
                bOk = false;
            }

            return bOk;
        }

        /// <summary>
        /// Legal and A4 map to their iTextSharp sizes. LetterUS, _COUNT and any other value fall
        /// back to Letter.
        /// </summary>
        private iTextSharp.text.Rectangle DoCvtToPageSize(PaperSize enPaperSize)
        {
            iTextSharp.text.Rectangle tmpSize;

            switch (enPaperSize)
            {
                case PaperSize.LegalUS:
                    {
                        tmpSize = PageSize.Legal;
                        break;
                    }
                case PaperSize.A4:
                    {
                        tmpSize = PageSize.A4;
                        break;
                    }
                default:
                    {
                        tmpSize = PageSize.Letter;
                        break;
                    }
            }


            return tmpSize;
        }  
    }

    //--------------------------------
    class PdfPageEvents : IPdfPageEvent
    {
        /// <summary>
        /// Both fields are set in OnOpenDocument. OnEndPage assumes that this has already happened.
        /// </summary>
        private BaseFont _baseFont = null;
        private PdfContentByte _content;

        public void OnOpenDocument(PdfWriter writer, Document document)
        {
            // The standard Helvetica font with the CP1252 encoding is used without embedding it,
            // so no font file is needed to write the text.
            _baseFont = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
            _content = writer.DirectContent;
        }
        public void OnStartPage(PdfWriter writer, Document document) { }
        /// <summary>
        /// The fixed title is drawn at 8 points, 10 points below the top edge, and "Page n" is
        /// drawn 10 points above the bottom edge. Both are centered horizontally and drawn on the
        /// writer's direct content, over any page content.
        /// </summary>
        public void OnEndPage(PdfWriter writer, Document document)
        {
            string text = "BYOBService Report";
            _content.BeginText();

            _content.SetFontAndSize(_baseFont, 8);
            _content.SetTextMatrix(GetCenterTextPosition(text, writer), writer.PageSize.Height - 10);
            _content.ShowText(text);
            _content.EndText();

            text = "Page " + writer.PageNumber;
            _content.BeginText();
            _content.SetFontAndSize(_baseFont, 8);
            _content.SetTextMatrix(GetCenterTextPosition(text, writer), 10);
            _content.ShowText(text);

            _content.EndText();
        }
        public void OnCloseDocument(PdfWriter writer, Document document) { }
        public void OnParagraph(PdfWriter writer, Document document, float paragraphPosition) { }
        public void OnParagraphEnd(PdfWriter writer, Document document, float paragraphPosition) { }
        public void OnChapter(PdfWriter writer, Document document, float paragraphPosition, Paragraph title) { }
        public void OnChapterEnd(PdfWriter writer, Document document, float paragraphPosition) { }
        public void OnSection(PdfWriter writer, Document document, float paragraphPosition, int depth, Paragraph title) { }
        public void OnSectionEnd(PdfWriter writer, Document document, float paragraphPosition) { }
        public void OnGenericTag(PdfWriter writer, Document document, iTextSharp.text.Rectangle rect, String text) { }

        private float GetCenterTextPosition(string text, PdfWriter writer)
        {
            // The left x position is half the page width minus half the text width at 8 points. On
            // Letter paper (612 points), a text 80 points wide starts at 306 − 40 = 266.
            return writer.PageSize.Width / 2 - _baseFont.GetWidthPoint(text, 8) / 2;
        }
    }
}
