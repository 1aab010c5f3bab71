/*
 * Stores one string through a property backed by a private field.
 */
namespace NET4_CS
{
    class Teilnehmer
    {
        /// <summary>
        /// Starts as null; the setter stores any value unchecked, including null.
        /// </summary>
        private string name;
        public string Name { get { return name; } set { name = value; } }
    }
}
