// Stand-in for the outside zip COM component (no COM here): it implements IZipLite by handing on to
// DotNetZip. Failures are COMExceptions whose ErrorCode is the matching ZipErrorConstants value.
namespace DartZipLite
{
    using System.IO;
    using System.Runtime.InteropServices;
    using Ionic.Zip;

    public class ZipLite : IZipLite
    {
        private volatile bool aborted;

        public void About()
        {
        }

        // Stops a running QuickZip or QuickUnzip before its next entry.
        public void Abort()
        {
            aborted = true;
        }

        // Source is a file, a folder, or a folder with a wildcard such as "docs\*.txt".
        public void QuickZip(string Source, string Destination, bool IncludeSubs = false, bool PreservePath = false, string Password = null, EncryptionConstants Encryption = EncryptionConstants.zipNoEncryption)
        {
            aborted = false;
            string folder = Source, pattern = "*";
            if (!Directory.Exists(Source))
            {
                folder = Path.GetDirectoryName(Path.GetFullPath(Source));
                pattern = Path.GetFileName(Source);
            }
            if (!Directory.Exists(folder))
                throw Error(ZipErrorConstants.zipFileNotFound, Source);
            string[] files = Directory.GetFiles(folder, pattern, IncludeSubs ? SearchOption.AllDirectories : SearchOption.TopDirectoryOnly);
            if (files.Length == 0)
                throw Error(ZipErrorConstants.zipFileNotFound, Source);

            using (ZipFile zip = new ZipFile())
            {
                if (!string.IsNullOrEmpty(Password))
                {
                    zip.Password = Password;
                    zip.Encryption = Algorithm(Encryption);
                }
                string root = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
                foreach (string file in files)
                {
                    string inArchive = PreservePath ? Path.GetDirectoryName(Path.GetFullPath(file).Substring(root.Length)) : "";
                    zip.AddFile(file, inArchive);
                }
                zip.SaveProgress += (sender, e) => e.Cancel = aborted;
                zip.Save(Destination);
            }
            if (aborted)
            {
                File.Delete(Destination);
                throw Error(ZipErrorConstants.zipAbort, Source);
            }
        }

        // Extracts every entry of Source into the folder Destination.
        public void QuickUnzip(string Source, string Destination, bool PreservePath = false, string Password = null, bool OverWrite = false)
        {
            aborted = false;
            if (!File.Exists(Source))
                throw Error(ZipErrorConstants.zipFileNotFound, Source);
            ZipFile zip;
            try
            {
                zip = ZipFile.Read(Source);
            }
            catch (ZipException)
            {
                throw Error(ZipErrorConstants.zipImproperZipFile, Source);
            }
            using (zip)
            {
                zip.FlattenFoldersOnExtract = !PreservePath;
                ExtractExistingFileAction action = OverWrite ? ExtractExistingFileAction.OverwriteSilently : ExtractExistingFileAction.DoNotOverwrite;
                foreach (ZipEntry entry in zip)
                {
                    if (aborted)
                        throw Error(ZipErrorConstants.zipAbort, Source);
                    if (entry.IsDirectory && !PreservePath)
                        continue;
                    if (entry.UsesEncryption && string.IsNullOrEmpty(Password))
                        throw Error(ZipErrorConstants.zipPasswordRequired, entry.FileName);
                    try
                    {
                        entry.ExtractWithPassword(Destination, action, Password);
                    }
                    catch (BadPasswordException)
                    {
                        throw Error(ZipErrorConstants.zipInvalidPassword, entry.FileName);
                    }
                }
            }
        }

        private static EncryptionAlgorithm Algorithm(EncryptionConstants encryption)
        {
            switch (encryption)
            {
                case EncryptionConstants.zipAESWeak:
                    return EncryptionAlgorithm.WinZipAes128;
                case EncryptionConstants.zipAESStrong:
                case EncryptionConstants.zipAESMaximum:
                    return EncryptionAlgorithm.WinZipAes256;
                default:
                    return EncryptionAlgorithm.PkzipWeak;
            }
        }

        private static COMException Error(ZipErrorConstants error, string name)
        {
            return new COMException(error + ": " + name, (int)error);
        }
    }
}
