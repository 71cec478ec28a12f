/*
 * Gives access to the assembly's resources through one ResourceManager for
 * "pac_i8093W_Dotnet.Properties.Resources", created on the first request and cached in a static
 * field. Culture is a plain stored value that nothing inside this class reads.
 */
namespace pac_i8093W_Dotnet.Properties
{
    internal class Resources
    {
        private static System.Resources.ResourceManager _resMgr;
        private static System.Globalization.CultureInfo _resCulture;
        internal Resources()
        {
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public static System.Resources.ResourceManager ResourceManager
        {
            get
            {
                // Only the first access builds the manager; later accesses return the same
                // instance.
                if ((_resMgr == null))
                {
                    System.Resources.ResourceManager temp = new System.Resources.ResourceManager("pac_i8093W_Dotnet.Properties.Resources", typeof(Resources).Assembly);
                    _resMgr = temp;
                }
                return _resMgr;
            }
        }
        /// <summary>
        ///   Overrides the current thread's CurrentUICulture property for all
        ///   resource lookups using this strongly typed resource class.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Globalization.CultureInfo Culture
        {
            get
            {
                // Null until a caller assigns a culture.
                return _resCulture;
            }
            set
            {
                _resCulture = value;
            }
        }
    }
}
