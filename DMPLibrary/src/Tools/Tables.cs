using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using DMPLibrary.VIHF;

namespace DMPLibrary.Tools
{
    /// <summary>
    /// The value sets (jeux de valeurs) of the DMP, read from the "tables" folder next to the
    /// program (the application's base directory). The .xml tables are in the Sharing Value Sets layout: one Concept element per value,
    /// with its code, displayName and codeSystem attributes.
    /// </summary>
    public static class Tables
    {
        public static string cheminTable(string table)
        {
            return Path.Combine(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tables"), table);
        }

        /// <summary>
        /// Every value of the table, in file order; none when the program has no such table file
        /// (the lists then offer no value and the codes go out without label or code system).
        /// </summary>
        public static Role[] chargerTable(string table)
        {
            string chemin = cheminTable(table);
            if (!File.Exists(chemin))
                return new Role[0];
            XmlDocument doc = new XmlDocument();
            doc.XmlResolver = null;
            doc.Load(chemin);
            List<Role> roles = new List<Role>();
            foreach (XmlNode node in doc.GetElementsByTagName("*"))
            {
                if (node.LocalName != "Concept")
                    continue;
                XmlElement concept = (XmlElement)node;
                roles.Add(new Role(concept.GetAttribute("code"), concept.GetAttribute("displayName"), concept.GetAttribute("codeSystem")));
            }
            return roles.ToArray();
        }

        /// <summary>
        /// The table as code -> display name; the first entry of a code wins.
        /// </summary>
        public static Dictionary<string, string> chargerTableMap_xml(string table)
        {
            Dictionary<string, string> map = new Dictionary<string, string>();
            foreach (Role r in chargerTable(table))
            {
                if (!map.ContainsKey(r.code))
                    map.Add(r.code, r.displayName);
            }
            return map;
        }

        /// <summary>
        /// The value with this code. A code the table lacks gives a value with an empty display
        /// name and code system.
        /// </summary>
        public static Role getRole(string table, string code)
        {
            foreach (Role r in chargerTable(table))
            {
                if (r.code == code)
                    return r;
            }
            return new Role(code, "", "");
        }
    }
}
