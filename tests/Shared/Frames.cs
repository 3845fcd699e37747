using System;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Xml;

/// <summary>
/// Test helper: makes an empty output folder and reads back the gzip XML frames written to it.
/// </summary>
internal static class Frames
{
    internal static string NewFolder()
    {
        string path = Path.Combine(Path.GetTempPath(), "frames-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(path);
        return path;
    }

    internal static string[] Files(string folder)
    {
        return Directory.GetFiles(folder, "frame_*.L2SProfiler", SearchOption.AllDirectories).OrderBy(f => f).ToArray();
    }

    internal static XmlDocument Read(string file)
    {
        var doc = new XmlDocument();
        using (var gz = new GZipStream(File.OpenRead(file), CompressionMode.Decompress))
            doc.Load(gz);
        return doc;
    }

    internal static XmlDocument[] ReadAll(string folder)
    {
        return Files(folder).Select(Read).OrderBy(d => int.Parse(d.DocumentElement.GetAttribute("Seq"))).ToArray();
    }

    /// <summary>The text of the frame's first element with this name, or null.</summary>
    internal static string Text(this XmlDocument frame, string name)
    {
        XmlNode node = frame.GetElementsByTagName(name).Cast<XmlNode>().FirstOrDefault();
        return node == null ? null : node.InnerText;
    }
}
