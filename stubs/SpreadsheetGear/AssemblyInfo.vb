' Stand-in for SpreadsheetGear (see README): reads workbooks through ExcelDataReader.
