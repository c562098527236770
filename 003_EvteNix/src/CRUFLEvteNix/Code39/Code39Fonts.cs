/*
 * A COM-visible class that passes each barcode call straight to Code39F and returns its encoded
 * string unchanged. UFPrefixFunctions always reports false.
 */
using System;
using EvteNix;
using System.Runtime.InteropServices;


namespace CRUFLEvteNix.Code39
{
    [ClassInterface(ClassInterfaceType.None),
     Guid("00A5CF81-CABF-4544-B7A2-C700026B3492")]
    public class Code39Fonts : ICode39Fonts
    {
        public bool UFPrefixFunctions => false;

        public string Code39(string strBarcode)
        {
            return Code39F.Code39(strBarcode);
        }
        public string Code39Check(string strBarcode)
        {
            return Code39F.Code39check(strBarcode);
        }
    }
}
