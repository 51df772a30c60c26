' Stand-in for the Excel.Application COM object (see README): writes workbooks through ClosedXML.
