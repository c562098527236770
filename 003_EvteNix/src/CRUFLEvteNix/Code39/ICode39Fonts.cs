/*
 * A dual COM interface that exposes the two encoding methods under the fixed dispatch IDs 1 and 2,
 * plus a read-only flag with no explicit DispId.
 */
using System.Runtime.InteropServices;
 
namespace CRUFLEvteNix.Code39
{
    [Guid("00933F94-8202-4AE4-B41F-A7171010AF9B")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICode39Fonts
    {
        [DispId(1)]
        string Code39(string strBarcode);

        [DispId(2)]
        string Code39Check(string strBarcode);

        bool UFPrefixFunctions { get; }
    }
}
