/*
 * Checks that when the config file's applicationSettings set UseSettings, the profiler's
 * OutputPath, FilterName, FilterParams and ExecutionPlanMode settings replace the arguments given
 * to BeginProfiling. Each case writes a config file beside the test assembly, runs the assembly's
 * own Main in a new AppDomain with that file, and passes the argument folder across with SetData.
 * It then checks that nothing reached the argument folder, and that the expected number of frames,
 * each with a plan, reached the settings folder.
 */
using System;
using System.IO;
using System.Linq;
using Garbelio.LinqToSQL.Profiler;
using Xunit;

public class SettingsTests
{
    /// <summary>
    /// The {0}, {1} and {2} placeholders are filled by string.Format with the output path, filter
    /// name and filter parameters of each case.
    /// </summary>
    private const string Config = @"<?xml version=""1.0""?>
<configuration>
  <configSections>
    <sectionGroup name=""applicationSettings"" type=""System.Configuration.ApplicationSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"">
      <section name=""Garbelio.LinqToSQL.Profiler.Properties.Settings"" type=""System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"" />
    </sectionGroup>
  </configSections>
  <applicationSettings>
    <Garbelio.LinqToSQL.Profiler.Properties.Settings>
      <setting name=""UseSettings"" serializeAs=""String""><value>True</value></setting>
      <setting name=""OutputPath"" serializeAs=""String""><value>{0}</value></setting>
      <setting name=""FilterName"" serializeAs=""String""><value>{1}</value></setting>
      <setting name=""FilterParams"" serializeAs=""String""><value>{2}</value></setting>
      <setting name=""ExecutionPlanMode"" serializeAs=""String""><value>Estimated</value></setting>
    </Garbelio.LinqToSQL.Profiler.Properties.Settings>
  </applicationSettings>
</configuration>";

    [Theory]
    [InlineData("", "", 2)]
    [InlineData("JalroZa.Filters.TableFilter, JalroZa", "Contact", 1)]
    [InlineData("NoSuchFilter", "", 0)]
    public void SettingsInTheConfigFileReplaceTheArguments(string filterName, string filterParams, int frames)
    {
        // A fresh GUID per run keeps the settings folder and the domain name from clashing with
        // earlier runs.
        string name = "L2S-Settings-" + Guid.NewGuid().ToString("N");
        // The test expects the %PersonalFolder% token in the written OutputPath to resolve to this
        // folder.
        string folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), name);
        // Mono's settings provider reads the entry assembly's config file, so the profiling runs as
        // this test assembly's Main in a domain of its own, beside a config file written for it.
        string exe = typeof(SettingsTests).Assembly.Location;
        string configFile = exe + ".config";
        File.WriteAllText(configFile, string.Format(Config, "%PersonalFolder%/" + name, filterName, filterParams));
        // This is the folder passed as an argument, which the settings should override, so it must
        // stay empty.
        string argumentFolder = Frames.NewFolder();

        AppDomain domain = AppDomain.CreateDomain(name, null, new AppDomainSetup
        {
            ApplicationBase = AppDomain.CurrentDomain.BaseDirectory,
            ConfigurationFile = configFile,
        });
        try
        {
            // Main reads this value back with GetData, because the new domain shares no static
            // state with this one.
            domain.SetData("folder", argumentFolder);
            domain.ExecuteAssembly(exe);
        }
        finally
        {
            // The domain is unloaded first, then the config is deleted; being in finally, both run
            // even when Main throws.
            AppDomain.Unload(domain);
            File.Delete(configFile);
        }

        Assert.Empty(Frames.Files(argumentFolder));
        // An unknown filter name ("NoSuchFilter") leads to no profiling output, so not even the
        // settings folder is created.
        if (frames == 0)
        {
            Assert.False(Directory.Exists(folder));
            return;
        }
        string[] files = Frames.Files(folder);
        Assert.Equal(frames, files.Length);
        // Main asks for ExecutionPlanMode.None, so a .sqlplan beside each frame shows that the
        // config's Estimated mode won.
        Assert.True(files.All(f => File.Exists(f + ".sqlplan")));
        // The folder is under the user's Personal folder rather than temp, so it is removed with
        // everything inside it.
        Directory.Delete(folder, true);
    }

    public static void Main()
    {
        using (var db = new AdventureWorks())
        {
            // The arguments differ on purpose from the config values: a separate folder, no filter
            // and no plans.
            db.BeginProfiling((string)AppDomain.CurrentDomain.GetData("folder"), null, ExecutionPlanMode.None, false);
            ProfilingTests.RunQueries(db);
        }
    }
}
