// Stand-in for the printer maker's LdtToBmp library, which turns a label printer's logo file
// (.ldt) into a bitmap for the screen. The stand-in's sample .ldt logos are image files that
// System.Drawing reads (PNG): FileConvert reads TargetFolder\LDTFile and saves it as a .bmp of
// the same name in OutputFolder, returning that path. Paths come in Windows form ("\"), and
// like Windows the file name is found whatever its case.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;

namespace LdtToBmp
{
    public class ConvLdtToBmp
    {
        /// <summary>Folder holding the .ldt file.</summary>
        public string TargetFolder { get; set; }

        /// <summary>Name of the .ldt file in TargetFolder.</summary>
        public string LDTFile { get; set; }

        /// <summary>Folder the bitmap is written to; made when missing.</summary>
        public string OutputFolder { get; set; }

        /// <summary>
        /// Converts TargetFolder\LDTFile into OutputFolder\(name).bmp and returns the bitmap's
        /// path. The argument is not used (callers pass Nothing). Throws when the file is missing
        /// or is no image.
        /// </summary>
        public string FileConvert(object owner)
        {
            string source = FindFile(LocalPath(TargetFolder), LocalPath(LDTFile));
            string folder = LocalPath(OutputFolder);
            string output = Path.Combine(folder, Path.GetFileNameWithoutExtension(source) + ".bmp");

            Directory.CreateDirectory(folder);
            using (var stream = new MemoryStream(File.ReadAllBytes(source)))
            using (Image logo = Image.FromStream(stream))
            using (var bitmap = new Bitmap(logo))
            {
                // A bitmap still shown from an earlier call keeps its own copy once unlinked.
                File.Delete(output);
                bitmap.Save(output, ImageFormat.Bmp);
            }
            return output;
        }

        private static string LocalPath(string path)
        {
            return path.Replace('\\', '/');
        }

        private static string FindFile(string folder, string name)
        {
            string path = Path.Combine(folder, name);
            if (File.Exists(path) || !Directory.Exists(Path.GetDirectoryName(path)))
                return path;
            foreach (string file in Directory.GetFiles(Path.GetDirectoryName(path)))
            {
                if (string.Equals(Path.GetFileName(file), Path.GetFileName(path), StringComparison.OrdinalIgnoreCase))
                    return file;
            }
            return path;
        }
    }
}
