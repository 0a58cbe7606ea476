using iTextSharp.text.pdf;

namespace BYOBServiceInputSets
{
    /// <summary>
    /// Page settings of the report (title, page number format and first number). The header and
    /// footer themselves are written by PdfPageEvents.
    /// </summary>
    public class XmlStoreEvent : PdfPageEventHelper
    {
        public string PageTitle { get; set; }
        public string PageNumberFormat { get; set; }
        public int PageNumberStartingValue { get; set; }
    }
}
