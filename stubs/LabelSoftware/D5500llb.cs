// Stand-in for D5500llb.exe, the label software that 003 starts from the label folder
// (frmInputSetting: Shell(LBFolder & "\D5500llb.exe")). It only shows that it was started:
// it adds a line to D5500llb.log beside itself and, where there is a display, opens a window
// saying so. make-sample.sh compiles it into the sample folder; run it with `mono D5500llb.exe`.
using System;
using System.IO;
using System.Windows.Forms;

static class D5500llb
{
    [STAThread]
    static void Main(string[] args)
    {
        // 003 starts it as LBFolder & "\D5500llb.exe"; under Mono that "\" stays in the path, so the
        // folder is taken after turning it into "/" (BaseDirectory would be the folder above).
        string folder = Path.GetDirectoryName(typeof(D5500llb).Assembly.Location.Replace('\\', '/'));
        string text = "D5500llb.exe (stand-in) started " + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") +
                      (args.Length > 0 ? " " + string.Join(" ", args) : "");
        File.AppendAllText(Path.Combine(folder, "D5500llb.log"), text + Environment.NewLine);
        Console.WriteLine(text);
        try
        {
            var form = new Form { Text = "D5500llb", Width = 420, Height = 120 };
            form.Controls.Add(new Label { Text = text, Dock = DockStyle.Fill });
            Application.Run(form);
        }
        catch (Exception ex)
        {
            // No display: the log line is the sign that it ran.
            Console.Error.WriteLine(ex.Message);
        }
    }
}
