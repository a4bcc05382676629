// The library's example: zips a folder, sub-folders and paths included, with a password through
// IZipLite, then unzips it into another folder.
// Usage: ZipExample <folder> <zip file> <unzip folder> <password> [<password to unzip with>]
namespace ZipExample
{
    using System;
    using System.IO;
    using System.Runtime.InteropServices;
    using DartZipLite;

    static class Program
    {
        static int Main(string[] args)
        {
            IZipLite zip = new ZipLite();
            try
            {
                zip.QuickZip(Path.Combine(args[0], "*"), args[1], true, true, args[3], EncryptionConstants.zipAESMaximum);
                Console.WriteLine("Zipped {0} into {1}", args[0], args[1]);
                zip.QuickUnzip(args[1], args[2], true, args.Length > 4 ? args[4] : args[3], true);
                Console.WriteLine("Unzipped {0} into {1}", args[1], args[2]);
                return 0;
            }
            catch (COMException e)
            {
                Console.WriteLine("{0} ({1})", (ZipErrorConstants)e.ErrorCode, e.Message);
                return 1;
            }
        }
    }
}
