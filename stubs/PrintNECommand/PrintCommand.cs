// Stand-in for the printer maker's PrintNECommand library, which sends raw label commands to a
// label printer. There is no such printer here: each job is written as text, one file per
// printer, in the folder PrintCommand.OutputFolder (the system temp folder's "PrintNECommand").
using System;
using System.Drawing.Printing;
using System.IO;
using System.Text;

namespace PrintNECommand
{
    public class PrintCommand
    {
        public static readonly string OutputFolder = Path.Combine(Path.GetTempPath(), "PrintNECommand");

        private string mPrinter;
        private readonly StringBuilder mJob = new StringBuilder();

        /// <summary>True only when the printer is installed; later jobs go to it.</summary>
        public bool SetOutputPrinter(string printerName)
        {
            foreach (string installed in PrinterSettings.InstalledPrinters)
            {
                if (installed == printerName)
                {
                    mPrinter = printerName;
                    return true;
                }
            }
            return false;
        }

        public void PrintText(string command)
        {
            mJob.Append(command);
        }

        /// <summary>Ends the job: appends its text and a line break to the printer's file.</summary>
        public void PrintEnd()
        {
            if (mPrinter == null) throw new InvalidOperationException("No output printer is set.");
            Directory.CreateDirectory(OutputFolder);
            File.AppendAllText(Path.Combine(OutputFolder, mPrinter + ".txt"), mJob + Environment.NewLine, Encoding.Default);
            mJob.Clear();
        }
    }
}
