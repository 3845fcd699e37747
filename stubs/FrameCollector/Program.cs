// Stand-in for a frame collector, which is not part of the project. It listens on loopback and
// stores the body of each POST (a frame, gzip XML when compression is on) as one file in a folder.
// Usage: FrameCollector [port] [folder] (8123 and ./frames by default).
using System.Net;

int port = args.Length > 0 ? int.Parse(args[0]) : 8123;
string folder = Path.GetFullPath(args.Length > 1 ? args[1] : "frames");
Directory.CreateDirectory(folder);

var listener = new HttpListener();
listener.Prefixes.Add($"http://127.0.0.1:{port}/");
listener.Start();
Console.WriteLine($"Storing frames posted to http://127.0.0.1:{port}/ in {folder}");
int count = 0;
while (true)
{
    HttpListenerContext context = listener.GetContext();
    if (context.Request.HttpMethod == "POST")
    {
        string name = $"frame_{DateTime.UtcNow:HHmmss_fff}_{++count}.L2SProfiler";
        using (var file = File.Create(Path.Combine(folder, name)))
            context.Request.InputStream.CopyTo(file);
    }
    else
    {
        context.Response.StatusCode = 405;
    }
    context.Response.Close();
}
