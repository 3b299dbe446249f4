/*
 * Walks the current directory tree and runs a Visual Studio build, clean, migrate or upgrade
 * command on each matching project or solution file. Main turns the arguments into one configOpts
 * instance, fills in a default target filter and the devenv.exe path, then calls ProcessDirectory.
 * ProcessDirectory filters each file and subdirectory through norunTarget and hands the files that
 * pass to buildProject. buildProject joins program and arguments with '?', and doBuild splits them
 * back apart to start the process. The running framework version, cached by getDefaultVer, decides
 * between msbuild.exe and devenv.exe switches and which filter is assumed.
 */
using System;
using System.IO;
using System.Reflection;
using System.Collections;
using System.Diagnostics;
using Microsoft.Win32;

namespace buildSamples
{
	class BuildSamples
	{
        // this buildSamples.exe program utility was built for this version of VS .NET (2.0)
        private const string v8str = "v2.0.50727";
        /// <summary>
        /// Cache for getDefaultVer; null until its first call, then one of "7.0", "7.1" or "8.0".
        /// </summary>
        private static string defaultVer = null;

        /// <summary>
        /// Holds the parsed options and the configuration list, and does the directory walk and
        /// process launching with them; Main creates one instance for the whole run.
        /// </summary>
        class configOpts
        {
            public bool clean
            {
                get
                {
                    return m_clean;
                }
                set
                {
                    m_clean = value;
                }
            }
            public bool migrate
            {
                get
                {
                    return m_migrate;
                }
                set
                {
                    m_migrate = value;
                }
            }
            public bool upgrade
            {
                get
                {
                    return m_upgrade;
                }
                set
                {
                    m_upgrade = value;
                }
            }
            public bool project
            {
                get
                {
                    return m_project;
                }
                set
                {
                    m_project = value;
                }
            }
            public string buildProgram
            {
                get
                {
                    return m_prog;
                }
                set
                {
                    m_prog = value;
                }
            }
            public string defTarget
            {
                get
                {
                    return m_defTarget;
                }
                set
                {
                    m_defTarget = value;
                }
            }
            /// <summary>
            /// Configuration names are kept once each, in the order first seen, so "debug debug
            /// release" builds debug and then release.
            /// </summary>
            public void addConfig(string configName)
            {
                if( ! m_configs.Contains( configName ) )
                    m_configs.Add( configName );
            }
            /// <summary>
            /// The command holds the program path and its argument string separated by one '?',
            /// which cannot occur in a Windows path; element 0 becomes the file to start and
            /// element 1 its arguments.
            /// </summary>
            private void doBuild(string command)
            {
                string[] commandParts = command.Split('?');

                Console.WriteLine( commandParts[0]  + " "  +  commandParts[1] );

                Process p = new Process();

                p.StartInfo = new ProcessStartInfo( commandParts[0], commandParts[1] );
                // Without the shell the program is started directly, so a bare name such as
                // msbuild.exe or devenv.exe must be found by the normal executable search.
                p.StartInfo.UseShellExecute = false;
                p.Start();
                // Migration runs the IDE interactively, so it is waited for without limit. Any
                // other command gets up to 10000 ms; after that Close only releases this handle,
                // and the process keeps running while the next command starts.
                if( m_migrate )
                    p.WaitForExit();
                else
                    p.WaitForExit( 10000 );
                p.Close();

            }
            /// <summary>
            /// Runs one command per configuration for a file, or a single command for migrate,
            /// upgrade and a clean with no configurations.
            /// </summary>
            public void buildProject( string projFile )
            {
	            string command = m_prog + "?\"" + projFile + "\"";
                string ver;
                string[] nums = null;
                int[] verNums = null;
                string defver;

                // Migrate and upgrade run m_prog with a switch and ignore the configurations.
                if (m_migrate || m_upgrade)
                {
                    ver = BuildSamples.getFrameworkVersionString();
                    ver = ver.Substring(1);	// get rid of leading 'v'
                    nums = ver.Split('.');
                    if (nums.Length == 3)
                    {
                        verNums = new int[]{int.Parse(nums[0]), int.Parse(nums[1]), int.Parse(nums[2])};
                        // Upgrade is chosen for a runtime of 2.0.40607 or later, and migrate
                        // otherwise. For "v2.0.50727" the numbers are 2, 0 and 50727, so upgrade
                        // becomes true and migrate false. Both fields are overwritten, so the
                        // choice also holds for later files and for the wait in doBuild.
                        m_upgrade = ((verNums[0] > 2) ||
                            ((verNums[0] == 2) && ((verNums[1] > 0) || ((verNums[1] == 0) && (verNums[2] >= 40607)))));
                        m_migrate = ! m_upgrade;
                    }
                    // If the version did not split into three parts, the flags stay as given, and
                    // migrate wins when both were set.
                    if (m_migrate)
                        command += " /migratesettings"; 
                    else if (m_upgrade)
                        command += " /upgrade"; 
                    // Run this far enough so that it will create a new project file (if embedded, the
                    // the validated environment settings will not be properly maintained.
                    doBuild(command);	// skip configurations for now
                }
                else
                {
                    defver = BuildSamples.getDefaultVer();
                    // Version 8.0 uses msbuild.exe in place of m_prog, with msbuild switches; {0}
                    // marks where each configuration name goes.
                    if (defver == "8.0")
                    {
                        command = "msbuild.exe?\"" + projFile + "\"";
                        if( m_clean )
                        {
                            // With configurations, clean becomes one rebuild per configuration.
                            // Without them a single clean runs at once, because the loop below
                            // would run nothing.
                            if(m_configs.Count > 0)
                                command += " /t:rebuild /p:configuration={0}";
                            else{
                                command += " /t:clean";
                                doBuild(command);
                            }
                        }
                        else
                            command += " /t:build /p:configuration={0}";

                        // These switches are added after any immediate clean, so they reach only
                        // the per-configuration commands.
                        command += " /noconlog /nologo";
                    }
                    else
                    {
                        if( m_clean )
                        {
                            if(m_configs.Count > 0)
                                command += " /rebuild {0}";
                            else{
                                command += " /clean";
                                doBuild(command);
                            }
                        }
                        else
                            command += " /build {0}";
                    }
                    // Each configuration yields one command. For example, debug and release under
                    // 7.1 give "/build debug" and then "/build release"; an empty list runs
                    // nothing here.
                    foreach(string s in m_configs)
                        doBuild(command.Replace("{0}",s));
                }
            }
            /// <summary>
            /// Shared by all instances and split only on the first call that finds a target string,
            /// so later changes to defTarget are not seen.
            /// </summary>
            static string[] targs = null;
            /// <summary>
            /// Returns true when name should be skipped. Entries starting with '~' apply only to
            /// directories, and the rest only to files. After that prefix, '-' skips names
            /// containing the text, while '+' or no sign skips names lacking it. Matching is a
            /// case-sensitive substring search on the full path, and the first entry that asks for
            /// a skip decides.
            /// </summary>
            public bool norunTarget(string name, bool isDirectory)
            {
	            bool skip = false;
                if ((targs == null) && (m_defTarget != null) && (m_defTarget.Length >= 1))
                {
	                targs = m_defTarget.Split( new char[] {';'} );
                }
                if (targs != null)
                {
                    foreach (string target in targs)
                    {
                        int i = 0;
                        // An empty entry, such as one left by a trailing ';', is passed over.
                        if (target.Length == 0)
                            continue;
                        char c = target[i];
                        if (isDirectory)
                        {
                            if (c == '~')
                                i++;
                            else
                                continue;
                        }
                        else
                        {
                            if (c == '~')
                                continue;
                        }
                        // With "-2005;~-2005", file ".\a\VS2005\x.sln" hits "-2005" and is
                        // skipped. Directory ".\VS2005" passes over "-2005" and then hits
                        // "~-2005", where i is 1, so the text after '-' is "2005".
                        if( target[i] == '-' )
		                    skip = name.IndexOf( target.Substring( i+1 ) ) >= 0;
	                    else if( target[i] == '+' )
		                    skip = name.IndexOf( target.Substring( i+1 ) ) < 0;
	                    else
		                    skip = name.IndexOf( target.Substring( i ) ) < 0;

	                    if( skip )
		                    break;
                    }
                }
                return skip;
            }
            /// <summary>
            /// Builds the matching files of this directory before descending, so a parent's files
            /// are built ahead of those in its subdirectories.
            /// </summary>
            public void ProcessDirectory( string targetDirectory )
            {
                // "*.*proj" matches any extension ending in "proj", such as .csproj or .vbproj.
                string mask = m_project ? "*.*proj" : "*.sln";
	            // Process the list of files found in the directory. 
	            string [] fileEntries = Directory.GetFiles(targetDirectory, mask);
	            foreach( string fileName in fileEntries )
                    if( ! norunTarget( fileName, false ) ) ProcessFile(fileName);

	            // do the subdirectories

	            // Recurse into subdirectories of this directory.
                string [] subdirectoryEntries = Directory.GetDirectories( targetDirectory );
                foreach( string subdirectory in subdirectoryEntries )
		        {
			        string entryLower = subdirectory.ToLower();
			        // Output and version-control folders are passed over in any letter case; the
			        // leading backslash keeps a name like "robj" from matching.
			        if( entryLower.EndsWith( "\\bin" ) || entryLower.EndsWith( "\\cvs" ) || entryLower.EndsWith( "\\obj" ) )
				        continue ;
                    if( ! norunTarget( subdirectory, true ) ) ProcessDirectory( subdirectory );
		        }
            }
            public void ProcessFile(string path)
            {
              buildProject( path );
            }
            private bool m_clean = false;
            /// <summary>
            /// Projects are the default; the "solution" argument clears this, which switches the
            /// mask to *.sln.
            /// </summary>
            private bool m_project = true;
            private bool m_migrate = false;
            private bool m_upgrade = false;
            private string m_prog = null;
            private string m_defTarget = null;
	        private System.Collections.ArrayList m_configs = new ArrayList();
       }

        /// <summary>
        /// Returns the runtime version string, such as "v2.0.50727", or an empty string when it
        /// cannot be found.
        /// </summary>
        private static string getFrameworkVersionString()
        {
            Assembly assemblyExe = Assembly.GetExecutingAssembly();
            String frameworkVersion = "";
            // I know that mscorlib's version should be directly our framework version, the big V should match what we need
            // which is the little v in there.
            Type type = assemblyExe.GetType();
            // ImageRuntimeVersion is looked up by reflection on the Assembly object's runtime
            // type, so a runtime without the property falls through to the mscorlib check instead
            // of failing.
            object propInfoObj = type.GetProperty("ImageRuntimeVersion");
            if (propInfoObj != null && (propInfoObj is PropertyInfo))
            {
                PropertyInfo propInfo = (PropertyInfo)propInfoObj;
                frameworkVersion = (string)propInfo.GetValue(assemblyExe, null);
            }
            else
            {
                // mscorlib's full name is matched against known assembly versions and mapped to a
                // runtime string; with no match the result stays empty, which getDefaultVer treats
                // as 7.0.
                string mscorlibVersionString = typeof(int).Assembly.FullName;
                if (mscorlibVersionString.IndexOf("1.0.3300") >= 0)  // new V is 3705 for final build
                    frameworkVersion = "v1.0.3705";
                else if (mscorlibVersionString.IndexOf("1.0.5000") >= 0) //new v is 4322 for sp1
                    frameworkVersion = "v1.1.4322";
                else if (mscorlibVersionString.IndexOf("2.0.3600") >= 0)
                    frameworkVersion = v8str;
            }
            return frameworkVersion;
        }

        /// <summary>
        /// Maps the runtime to a Visual Studio version once and caches it in defaultVer; any
        /// runtime not listed counts as 8.0.
        /// </summary>
        private static string getDefaultVer()
        {
            if (defaultVer == null)
            {
                string frameworkVersion = getFrameworkVersionString();
                string tmpVer = "";
                switch (frameworkVersion)
                {
                    case "":
                    case "v1.0.3705":
                        // Net-7.0
                        tmpVer = "7.0";
                        break;
                    case "v1.1.4322":
                        // Net-7.1
                        tmpVer = "7.1";
                        break;
                    case v8str:
                        // Net-8.0
                        tmpVer = "8.0";
                        break;
                    default:
                        tmpVer = "8.0";
                        break;
                }
                defaultVer = tmpVer;
            }
            return defaultVer;
        }

        /// <summary>
        /// Finds devenv.exe. With no version, VSINSTALLDIR is tried first and used only if
        /// devenv.exe exists there. Otherwise, or when a version is given, the InstallDir value
        /// under that version's registry key is used.
        /// </summary>
        private static string getBuildProgram( string bpver )
        {
            string bp = null;
            if (bpver == null)
            {
                bp = Environment.GetEnvironmentVariable("VSINSTALLDIR");
                if (bp != null)
                {
                    bp += @"\devenv.exe";
                    if (!File.Exists(bp))
                    {
                        bp = null;
                        // Setting a version here sends the lookup to the registry below.
                        bpver = getDefaultVer();
                    }
                }
                else
                    bpver = getDefaultVer();
            }

            if( bp == null && bpver!=null )
            {
	            RegistryKey rk, rkVs;
	            rk = Microsoft.Win32.Registry.LocalMachine;
	
	            rkVs = rk.OpenSubKey( "SOFTWARE\\Microsoft\\VisualStudio\\" + bpver );
	            // InstallDir is expected to end with a path separator, since devenv.exe is
	            // appended without one. Without the key, devenv.exe is looked for on the PATH.
	            if( rkVs != null )
	            {
	                bp = (string)rkVs.GetValue("InstallDir");
	                rkVs.Close();
	            }
	            rk.Close();
 
	            bp += "devenv.exe";
            }
            return bp;
        }


		[STAThread]
		static void Main(string[] args)
		{
            // Arguments are case-insensitive and may come in any order; a later version argument
            // replaces the build program chosen by an earlier one.
            configOpts opts = new configOpts();

	        if( args.Length > 0 )
	        {
                string lower;
                MethodInfo m;
	            foreach(string arg in args)
		        {
			        lower = arg.ToLower();

			        switch( lower )
			        {
                        case "clean":
				            opts.clean = true;
				            break;
                        case "solution":
				            opts.project = false;
                            break;
				        case "migrate":
					        opts.migrate = true;
					        break;
				        case "upgrade":
					        opts.upgrade = true;
					        break;
				        case "7.0":
				        case "7.1":
				        case "8.0":
					        // A version argument only chooses which devenv.exe runs; the choice
					        // between msbuild and devenv switches and the default filter still
					        // follow getDefaultVer.
					        opts.buildProgram = getBuildProgram( lower );
					        break;
				        case "debug":
				        case "release":
					        opts.addConfig( lower );
                            break;
				        default:
				        // The filter text keeps its original case, since matching in norunTarget
				        // is case-sensitive; any other unknown word is taken as a configuration
				        // name.
				        if( lower.StartsWith( "target=" ) )
					        opts.defTarget = arg.Substring( 7 );
				        else
					        opts.addConfig( lower );
				        break;
			        }
		        }

		        // Without a filter, 8.0 builds only files whose path contains "2005", while 7.0
		        // and 7.1 skip such files and directories. A target starting with '*' turns
		        // filtering off.
		        if( opts.defTarget == null )
		        {
                    switch( getDefaultVer() )
                    {
                        case "8.0":
			                opts.defTarget = "+2005";
                            break;
                        case "7.0":
                        case "7.1":
			                opts.defTarget = "-2005;~-2005";
                            break;
			        }
		        }
		        else if( opts.defTarget.StartsWith( "*" ) )
			        opts.defTarget = null;

	            if( opts.buildProgram == null )
	                opts.buildProgram = getBuildProgram( null );
                // SetEnvironmentVariable is found by reflection so the program still runs on
                // runtimes that lack it; the variable set here is inherited by the build processes
                // started later.
                m = typeof(Environment).GetMethod("SetEnvironmentVariable", new Type[]{typeof(string), typeof(string)});
                if( m != null )
                    m.Invoke(null, new string[]{"COMPONENTONE_EVAL_SUPPRESSION", "TRUE"});
	            // The walk starts at the current working directory.
	            opts.ProcessDirectory( ".\\" );
	        }
            else
            {
                // With no arguments nothing is built; only the help text is shown.
                usage();
	        }

		}
        static void usage()
        {
            Console.WriteLine( "buildSamples [debug] [release] [named] [solution] [clean] [migrate] [target=\"text\"] [7.0] [7.1] [8.0]\n" );

            Console.WriteLine( "Builds specified projects (*.*proj) in the current and" );
            Console.WriteLine( "all subdirectories.\n" );

            Console.WriteLine( "debug, release, named ... are optional and each indicates" );
            Console.WriteLine( "the configuration of each project to build.\n" );

            Console.WriteLine( "Solution indicates builds of solution files instead of projects.\n" );

            Console.WriteLine( "Clean indicates a rebuild instead of build.\n" );

            Console.WriteLine( "Migrate indicates that the project/solution should be migrated to a new version build." );
            Console.WriteLine( "When invoked, builds do not occur, but the IDE pops up and asks if you wish to complete." );
            Console.WriteLine( "the conversion.\n" );

            Console.WriteLine( "Target=\"text\" indicates text that must be present in the solution or project file that" );
            Console.WriteLine( "must be present in order for the solution or project file to be consider for the build" );
            Console.WriteLine( "If the dash (-) character leads the text, then solution or project files that DO NOT CONTAIN" );
            Console.WriteLine( "the following text are considered.  If the plus (+) character leads the text, the solution or" );
            Console.WriteLine( "project files must contain the following text to be considered.  If neither character leads" );
            Console.WriteLine( "the text, then the solution or project files must contain the entire text (same as +)." );
            Console.WriteLine( "Multiple target values can be specified by separating them with a semicolon (;)." );
            Console.WriteLine( "If a target is preceded by ~ then the target applies to directories instead of files." );
            Console.WriteLine( "If not specified, then an appropriate filter is assumed based on the VS version in use.\n" );

            Console.WriteLine( "7.0 or 7.1 or 8.0 indicates the Visual Studio version.  7.0 = VS-2002, 7.1 = VS-2003, 8.0 = VS-2005" );
            Console.WriteLine( "If present, the directory specified by the VSINSTALLDIR environment variable" );
            Console.WriteLine( "is used to locate the VS IDE, unless overriden by this parameter, in which case" );
            Console.WriteLine( "the location of the IDE is sought in the registry.  If the environment variable is" );
            // getDefaultVer reads the running framework to show which version is assumed.
            Console.WriteLine( "not present, then " + getDefaultVer() + " is assumed.\n" );
        }
	}
}
