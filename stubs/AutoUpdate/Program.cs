// Stand-in for AutoUpdate.exe, the updater that TelneDex starts from DATABASES > BACKUP DATABASES
// (ctlDatabaseMenu.btnBackupDatabases_Click) before it ends. It reads UpdateInfo.txt from its own folder
// (line 1: the database folder, line 2: the machine's UMID) and copies that folder, when it exists, to a
// dated copy beside it, saying what it did. No network, no update, no restart.
using System;
using System.IO;

static class AutoUpdate
{
    static int Main()
    {
        // The program starts this as "<folder>\AutoUpdate.exe"; under Mono the backslash stays in the path.
        string here = Path.GetDirectoryName(typeof(AutoUpdate).Assembly.Location.Replace('\\', '/'));
        string info = Path.Combine(here, "UpdateInfo.txt");
        if (!File.Exists(info)) { Console.WriteLine("AutoUpdate: no " + info); return 1; }
        string[] lines = File.ReadAllLines(info);
        string db = lines.Length > 0 ? lines[0] : "";
        Console.WriteLine("AutoUpdate: machine " + (lines.Length > 1 ? lines[1] : "") + ", database folder " + db);
        if (!Directory.Exists(db)) { Console.WriteLine("AutoUpdate: " + db + " does not exist; nothing copied"); return 1; }
        string copy = db.TrimEnd('\\', '/') + " " + DateTime.Now.ToString("yyyy-MM-dd HHmmss");
        Console.WriteLine("AutoUpdate: copied " + Copy(db, copy) + " files to " + copy);
        return 0;
    }

    static int Copy(string from, string to)
    {
        Directory.CreateDirectory(to);
        int n = 0;
        foreach (string f in Directory.GetFiles(from)) { File.Copy(f, Path.Combine(to, Path.GetFileName(f))); n++; }
        foreach (string d in Directory.GetDirectories(from)) n += Copy(d, Path.Combine(to, Path.GetFileName(d)));
        return n;
    }
}
