// Stand-in for Evnovo.Vb.BCUtils, the maker's licence and activation check, which is not to be had.
// It always refuses: no key is recognised, no version is reported, every module is rejected and
// nothing is decoded, so each program runs in its free or demo tier.
namespace Evnovo.Vb
{
    public class BCUtils
    {
        /// <summary>Reads the activation file: reports no version and the demo/needs-activation flag;
        /// the athlete limit, options and key name it is given are left as they are.</summary>
        public void DD(string file, ref int version, ref int limit, ref bool option, ref string name, ref string versionName, ref bool demo)
        {
            version = 0;
            demo = true;
        }

        /// <summary>Checks a name and key: no key is recognised (0).</summary>
        public int DF(string file, string name, string key, ref int version, ref bool flag)
        {
            version = 0;
            flag = false;
            return 0;
        }

        /// <summary>True rejects the module: every module is rejected.</summary>
        public bool MD(string file, string text)
        {
            return true;
        }

        /// <summary>Decodes nothing.</summary>
        public string DE(ref string enc, ref string key, ref string text)
        {
            return "";
        }
    }
}
