/*
 * Carries one CSV text block and keeps the base's empty send string.
 */
namespace Obterex.Net
{
    public class CsvData : GenericData
    {
        public string Csv { get; set; }

        public CsvData()
        {
        }
    }
}
