/*
 * Holds the settings that Utils.GenerateRandomPassword reads: Require flags force one character
 * from each class, and Use flags choose the pool that fills the remaining characters.
 */
namespace Evnovo
{
    public class PasswordOptions
    {
        public int RequiredLength { get; set; }
        public int RequiredUniqueChars { get; set; }
        public bool RequireDigit { get; set; }
        public bool RequireLowercase { get; set; }
        public bool RequireNonAlphanumeric { get; set; }
        public bool RequireUppercase { get; set; }
        public bool UseDigit { get; set; }
        public bool UseLowercase { get; set; }
        public bool UseNonAlphanumeric { get; set; }
        public bool UseUppercase { get; set; } 
        
        /// <summary>
        /// Defaults require all four classes, at least 8 characters and 4 distinct ones; passing
        /// null to GenerateRandomPassword uses its own looser settings instead of these.
        /// </summary>
        public PasswordOptions()
        {
            this.RequiredLength = 8;
            this.RequiredUniqueChars = 4;
            this.RequireDigit = true;
            this.RequireLowercase = true;
            this.RequireNonAlphanumeric = true;
            this.RequireUppercase = true;
            this.UseDigit = true;
            this.UseLowercase = true;
            this.UseNonAlphanumeric = true;
            this.UseUppercase = true;
        }
    }
}
