// Stands in for Google.Apis.Sheets.v4 (Google Sheets API client, a network service): the types and
// members modGoogle calls. No network: a request answers as the API does for a sheet with no data
// (Values is Nothing).
using System.Collections.Generic;

namespace Google.Apis.Sheets.v4
{
    public class SheetsService
    {
        public static class Scope
        {
            public const string Spreadsheets = "spreadsheets";
        }

        public SpreadsheetsResource Spreadsheets { get; } = new SpreadsheetsResource();
    }

    public class SpreadsheetsResource
    {
        public ValuesResource Values { get; } = new ValuesResource();

        public class ValuesResource
        {
            public GetRequest Get(string spreadsheetId, string range) => new GetRequest(spreadsheetId, range);

            public class GetRequest
            {
                public string SpreadsheetId { get; }
                public string Range { get; }

                public GetRequest(string spreadsheetId, string range) { SpreadsheetId = spreadsheetId; Range = range; }

                public Data.ValueRange Execute() => new Data.ValueRange { Range = Range };
            }
        }
    }
}

namespace Google.Apis.Sheets.v4.Data
{
    public class ValueRange
    {
        public string Range { get; set; }
        public IList<IList<object>> Values { get; set; }
    }
}
