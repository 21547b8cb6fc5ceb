/*
 * Reads and edits an XML configuration file on disk with LINQ to XML. It also provides extension
 * helpers that query element collections already in memory. Each file-based method checks the same
 * things first: it rejects an empty or null path, then calls VerifyConfig to confirm that the
 * single Config element carries the expected Client and Version attributes. It then loads the
 * document again for its own work, and the writers save the whole document back to the same path.
 * Elements are found either by name (a parent element, then any descendant named parm) or by an
 * XPath expression evaluated with the root element as context, and values flagged as encrypted
 * pass through the Security helpers on the way in and out.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Xml.Linq;
using System.Xml.XPath;
using System.Net.Mail;


using TWO.Data;
using TWO.Authentication;

namespace TWO.Xml
{
    /// <summary>
    /// Summary:    Provides Configuration file helper methods
    /// </summary>
    public static class ConfigHelper
    {
        public static string dotSlash = "./";
        /// <summary>
        /// Separator that Parents puts in front of each ancestor name it collects.
        /// </summary>
        public static string slash = "/";
        public static string dot = ".";
        /// <summary>
        /// Gets the server name from the connetion string
        /// </summary>
        /// <param name="connStr">Connection String</param>
        /// <returns>DSN</returns>
        public static string GetDSN(string connStr)
        {
            // Delegates entirely to Connectivity; no parsing of the connection string happens
            // here.
            return (Connectivity.GetDSNFromConnectionString(connStr));
        }
        /// <summary>
        /// Verifies the config file is structure correctly
        /// </summary>
        /// <param name="configInfo">ConfigFile Class Information</param>
        /// <returns></returns>
        public static bool VerifyConfig(ConfigFileInfo configInfo)
        {
            // Debug.WriteLine is conditional on the DEBUG symbol, so release builds emit nothing
            // here.
            Debug.WriteLine("VerifyConfig(ConfigFileInfo configInfo)");
            // verify the config file is structured correctly
            try
            {
                // Null and empty paths fail before any disk access; a null configInfo itself would
                // throw NullReferenceException on this line instead.
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new ArgumentException("configFilename");
                // The expected identifiers are taken from configInfo and compared below against
                // the attributes of the file's Config element.
                string client = configInfo.Client;
                string version = configInfo.Version;
                // A missing file is reported as ApplicationException carrying the path as given,
                // before any parsing is attempted.
                if (!System.IO.File.Exists(configInfo.ConfigFile))
                    throw new System.ApplicationException("Config file: " + configInfo.ConfigFile +
                                                          " does not exist.");
                // The whole file is parsed into memory; malformed XML throws here and is passed on
                // by the catch below.
                XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                // Matches Config elements at any depth, not only the root; the query is lazy and
                // is enumerated again by each SingleOrDefault call that follows.
                var configurations = from c in configfile.Descendants("Config")
                                     select new
                                     {
                                         // A Config element without a Client or Version attribute
                                         // makes Attribute return null, so reading Value throws
                                         // NullReferenceException, which the catch below logs and
                                         // rethrows.
                                         client = c.Attribute("Client").Value,
                                         version = c.Attribute("Version").Value
                                     };
                // make sure the version and client match the dll's
                if (configurations.SingleOrDefault().client != client | configurations.SingleOrDefault().version != version)
                    throw new ApplicationException("The Config file is not the correct structure.");
                // Reached only when exactly one Config element exists and both attributes equal
                // the expected strings exactly (ordinal, case-sensitive). Zero Config elements
                // make SingleOrDefault return null and the member access throw
                // NullReferenceException, and two or more throw InvalidOperationException, so this
                // method returns true or throws.
                return true;
            }
            catch (Exception exp)
            {
                // Logs the message in debug builds before handing the same exception object to the
                // caller.
                Debug.WriteLine(exp.Message);
                throw exp;
            }
        }
        /// <summary>
        /// Returns the string value of the element
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="parent">Parent</param>
        /// <param name="parm">Parameter</param>
        /// <param name="encrypted">Provides flag of an encrypted Value to be returned in an unencrypted format.</param>
        /// <returns>String</returns>
        public static string GetConfigInfo(ConfigFileInfo configInfo, string parent, string parm, bool encrypted)
        {
            // Reads the text of one element found as a parm descendant of a parent element.
            // Exactly one match is required: none is reported as NullReferenceException naming
            // parm and parent, and more than one surfaces as InvalidOperationException from
            // SingleOrDefault.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                // Verification loads the file once and the query below loads it a second time, so
                // each call reads the file from disk twice.
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        // Descendants(parent).Descendants(parm) matches parm at any depth under
                        // any parent; if parent elements are nested, the same parm is reached
                        // through both and counts twice, making SingleOrDefault throw.
                        // XDocument.Load runs once here, but the Descendants walk repeats each
                        // time SingleOrDefault enumerates the query.
                        var configurations = from c in XDocument.Load(configInfo.ConfigFile).Descendants(parent).Descendants(parm)
                                             select new
                                             {
                                                 ele = c.Value
                                             };
                        // When nothing matches, SingleOrDefault yields null for the anonymous type
                        // and reading ele throws NullReferenceException, which the catch below
                        // turns into a message naming the element.
                        if (configurations.SingleOrDefault().ele != null)
                        {
                            if (!encrypted)
                            {
                                return configurations.SingleOrDefault().ele;
                            }
                            else
                            {
                                // Reverses WriteConfigInfoNew with encrypt true:
                                // ReturnDecryptedPassword produces a secure string that
                                // ConvertToUnsecureString turns back into plain text.
                                return Security.ConvertToUnsecureString(Security.ReturnDecryptedPassword(configurations.SingleOrDefault().ele));
                            }
                        }
                    }
                    catch (NullReferenceException)
                    {
                        // Replaces the exception so callers see which element and parent were
                        // expected; a NullReferenceException raised inside the Security calls is
                        // reported the same way.
                        throw new System.NullReferenceException(parm + " Element not found in Config.Xml.  Expected to find in parent:<" + parent + ">");
                    }
                    catch (Exception exp)
                    {
                        // Other failures, such as more than one match, keep their original type.
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
                return string.Empty;
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }
        /// <summary>
        /// Returns the string value of the element
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="company">Company</param>
        /// <param name="parent">Parent</param>
        /// <param name="parm">Parameter</param>
        /// <param name="encrypted">Provides flag of an encrypted Value to be returned in an unencrypted format.</param>
        /// <returns>String</returns>
        public static string GetConfigInfo(ConfigFileInfo configInfo, string company, string parent, string parm, bool encrypted)
        {
            // Same lookup as the three-argument string overload with one more level: parm must sit
            // somewhere under parent, which must sit somewhere under an element named company.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        // Nested paths multiply results; for example two company elements that
                        // each hold parent and parm give two matches, and SingleOrDefault throws
                        // InvalidOperationException.
                        var configurations = from c in XDocument.Load(configInfo.ConfigFile).Descendants(company).Descendants(parent).Descendants(parm)
                                             select new
                                             {
                                                 ele = c.Value
                                             };
                        if (configurations.SingleOrDefault().ele != null)
                        {
                            if (!encrypted)
                            {
                                return configurations.SingleOrDefault().ele;
                            }
                            else
                            {
                                return Security.ConvertToUnsecureString(Security.ReturnDecryptedPassword(configurations.SingleOrDefault().ele));
                            }
                        }
                    }
                    catch (NullReferenceException)
                    {
                        // The message names parm and parent but not company.
                        throw new System.NullReferenceException(parm + " Element not found in Config.Xml.  Expected to find in parent:<" + parent + ">");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
                return string.Empty;
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }
        /// <summary>
        /// Takes in an XML element and returns the string value of the value.
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="ele">IEnumerable collection of XML element</param>
        /// <param name="parent">Parent</param>
        /// <param name="attribute">Attribute</param>
        /// <returns>String</returns>
        public static string GetConfigInfo(ConfigFileInfo configInfo, IEnumerable<XElement> ele, string parent, string attribute)
        {
            // Reads no file and performs no verification; it works only on the passed elements.
            // Elements takes direct children named parent of each element in ele, and exactly one
            // attribute named attribute must exist among them: none makes Value throw
            // NullReferenceException, and more than one makes SingleOrDefault throw
            // InvalidOperationException.
            return ele.Elements(parent).Attributes(attribute).SingleOrDefault().Value;
        }

        /// <summary>
        /// Gets an XML collection of all the elements requested
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="parent">Parent</param>
        /// <param name="parm">Parameter</param>
        /// <returns>XML element collection</returns>
        public static IEnumerable<XElement> GetConfigInfo(ConfigFileInfo configInfo, string parent, string parm)
        {
            // Returns every parm element found under any parent element, which may be none.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        // The returned sequence is lazy over a document held only in memory: it is
                        // walked when the caller iterates, later file changes are not seen, and
                        // editing the returned elements writes nothing back to disk.
                        var configurations = from c in XDocument.Load(configInfo.ConfigFile).Descendants(parent).Descendants(parm)
                                             select c;
                        if (configurations != null)
                            return configurations;
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(parm + " Element not found in Config.Xml.  Expected to find in parent:<" + parent + ">");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
                return null;
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }

        /// <summary>
        /// Write the string value to the element
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="parent">Parent</param>
        /// <param name="parm">Parameter</param>
        /// <param name="value">Config Value</param>
        /// <param name="encrypt">Pass true if Value should be encrypted.  Pass false if unencrypted.</param>
        [Obsolete("Please use the new Method which accounts for encryption", false)]
        public static void WriteConfigInfo(ConfigFileInfo configInfo, string parent, string parm, string value, bool encrypt)
        {
            // Stores value unchanged under every matching parent element; WriteConfigInfoNew
            // applies encryption when asked.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        // Matches parent elements at any depth, so nested parent elements each
                        // receive their own parm child.
                        IEnumerable<XElement> configurations = from c in configfile.Descendants(parent)
                                                               select c;
                        foreach (XElement ele in configurations)
                        {
                            // SetElementValue updates the first child named parm, creates it when
                            // absent and removes it when value is null. Every parent element found
                            // gets the same value, so two parent elements mean two writes.
                            ele.SetElementValue(parm, value);
                        }

                        // The document is saved even when no parent element matched.
                        configfile.Save(configInfo.ConfigFile);
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(parm + " Element not found in Config.Xml");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }
        /// <summary>
        /// Write the string value to the element
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="parent">Parent</param>
        /// <param name="parm">Parameter</param>
        /// <param name="value">Config Value</param>
        /// <param name="encrypt">Pass true if Value should be encrypted.  Pass false if unencrypted.</param>
        public static void WriteConfigInfoNew(ConfigFileInfo configInfo, string parent, string parm, string value, bool encrypt)
        {
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        // Same flow as WriteConfigInfo, except the value can be encrypted before
                        // it is stored.
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        IEnumerable<XElement> configurations = from c in configfile.Descendants(parent)
                                                               select c;
                        foreach (XElement ele in configurations)
                        {
                            // Encryption runs inside the loop, once per matching parent element.
                            // GetConfigInfo and GetElementValue with encrypted true reverse this
                            // conversion when reading.
                            if (encrypt)
                                ele.SetElementValue(parm, Security.ReturnEncryptedPassword(Security.ConvertToSecureString(value)));
                            else
                                ele.SetElementValue(parm, value);
                        }

                        configfile.Save(configInfo.ConfigFile);
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(parm + " Element not found in Config.Xml");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }

        /// <summary>
        /// Verifies if an XML node exists in the config file.
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="parent">Parent</param>
        /// <param name="child">Child Node</param>
        /// <returns>Returns true if exists, false if not.</returns>
        public static bool ExistsConfigInfoNode(ConfigFileInfo configInfo, string parent, string child)
        {
            // Answers whether exactly one element named child sits under a parent element: zero
            // gives false, one gives true, and two or more make SingleOrDefault throw
            // InvalidOperationException rather than return true.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        var configurations = from c in configfile.Descendants(parent).Descendants(child)
                                             select c;
                        if (configurations.SingleOrDefault() == null)
                            return false;
                        return true;

                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(parent + " Element not found in Config.Xml");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception)
            {
                // A bare throw rethrows the caught exception with its original stack trace.
                throw;
            }
        }
        /// <summary>
        /// Creates an XML node in the config file.
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="parent">Parent</param>
        /// <param name="child">Child Node</param>
        public static void CreateConfigInfoNode(ConfigFileInfo configInfo, string parent, string child)
        {
            // Adds an empty element named child as the last child of the only parent element in
            // the file.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        // Requires exactly one parent element: none leaves element null so Add
                        // throws NullReferenceException, reported below with the parent name;
                        // several throw InvalidOperationException.
                        XElement element = configfile.Descendants(parent).SingleOrDefault();
                        // Existing children with the same name are not checked, so calling twice
                        // gives two children; later name-based reads such as GetConfigInfo or
                        // ExistsConfigInfoNode then find two matches and throw.
                        element.Add(new XElement(child));
                        configfile.Save(configInfo.ConfigFile);
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(parent + " Element not found in Config.Xml");
                    }
                    catch (Exception)
                    {
                        throw;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception)
            {
                throw;
            }
        }
        /// <summary>
        /// Write the passed in XML to the config file.
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="parent">Parent</param>
        /// <param name="parm">Parameter</param>
        /// <param name="xml">XML Snippett</param>
        public static void WriteConfigInfoNode(ConfigFileInfo configInfo, string parent, string parm, XElement xml)
        {
            // Replaces the parm elements under parent with the given xml element.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        // All parm descendants under every parent element are removed, then xml is
                        // added to the single parent element. The removal comes first because the
                        // query is lazy: if xml is itself named parm and were added beforehand,
                        // the removal would take it out too.
                        var configurations = from c in configfile.Descendants(parent).Descendants(parm)
                                             select c;
                        // remove any current xml node
                        if (configurations != null)
                            configurations.Remove();
                        // This lookup requires exactly one parent element, while the removal above
                        // touched all of them; with two parent elements SingleOrDefault throws
                        // after the in-memory removal, but Save is never reached so the file stays
                        // as it was.
                        XElement element = configfile.Descendants(parent).SingleOrDefault();
                        // xml need not be named parm; whatever element is passed becomes the last
                        // child of parent.
                        element.Add(xml);
                        configfile.Save(configInfo.ConfigFile);
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(parent + " Element not found in Config.Xml");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }
        /// <summary>
        /// Verifies an element and child exists.
        /// </summary>
        /// <param name="xml">XML Source</param>
        /// <param name="parent">Parent</param>
        /// <param name="child">Child</param>
        /// <returns>Returns true if exists, false if not.</returns>
        public static bool ExistsElement(this IEnumerable<XElement> xml, string parent, string child)
        {
            // fetch a group of elements
            var configurations = from c in xml.Descendants(parent).Descendants(child)
                                 select c;

            // Works on elements already in memory and reads no file. No match returns false and
            // exactly one returns true, while more than one makes SingleOrDefault throw instead of
            // returning true.
            if (configurations.SingleOrDefault() == null)
                return false;

            return true;
        }



        /// <summary>
        /// Verifies if an XML node exists in the config file.
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="xPression">XPath expression</param>
        /// <returns>Returns true if exists, false if not.</returns>
        public static bool ExistsConfigInfoNode(ConfigFileInfo configInfo, string xPression)
        {

            // Unlike the name-based overload, XPathSelectElement returns the first match, so
            // several matches still give true rather than throwing.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        // The expression is evaluated with the root element as context, so a
                        // relative path such as "A/B" looks for an A child of the root. An invalid
                        // expression throws XPathException, which propagates to the caller.
                        XElement element = configfile.Root.XPathSelectElement(xPression);
                        if (element == null)
                            return false;
                        return true;

                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(xPression + " Element not found in Config.Xml");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception)
            {
                throw;
            }
        }


        /// <summary>
        /// Returns an xml collection matching the X Path expression
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="xPression">XPath expression</param>
        public static IEnumerable<XElement> GetConfigInfo(ConfigFileInfo configInfo, string xPression)
        {
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        // Returns every element the expression selects, possibly none, from a
                        // document held only in memory; changes made to them are not saved.
                        return configfile.Root.XPathSelectElements(xPression);
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(xPression + " Element not found in Config.Xml. ");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }

        }


        /// <summary>
        /// Deletes an XML node in the config file.
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="xPression">XPath expression</param>
        public static void DeleteConfigInfoNode(ConfigFileInfo configInfo, string xPression)
        {
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        // Every element the expression selects is removed together with its
                        // subtree, not only the first. With no match the file is still saved.
                        IEnumerable<XElement> element = configfile.Root.XPathSelectElements(xPression);
                        element.Remove();
                        configfile.Save(configInfo.ConfigFile);
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(xPression + " Element not found in Config.Xml");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }

        }
        /// <summary>
        /// Puts an XML node to the config file.  Will add the node as a child to the element
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="xPression">XPath expression</param>
        /// <param name="ele">Child XML element</param>
        public static void WriteConfigInfoNode(ConfigFileInfo configInfo, string xPression, XElement ele)
        {
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);
                        // ele is added as the last child of the first element the expression
                        // selects; no match leaves element null, Add throws NullReferenceException
                        // and the file is not written.
                        XElement element = configfile.Root.XPathSelectElement(xPression);
                        element.Add(ele);
                        configfile.Save(configInfo.ConfigFile);
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(xPression + " Element not found in Config.Xml");
                    }
                    catch (Exception exp)
                    {
                        throw exp;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }

        }
        /// <summary>
        /// Puts an XML node to the config file.  Will add the node as Siblings to the element
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="xPression">Element Xpath Expression</param>
        /// <param name="xml">New XML Element</param>
        public static void CreateConfigInfoNode(ConfigFileInfo configInfo, string xPression, XElement xml)
        {

            // Performs the same steps as the XPath WriteConfigInfoNode: xml becomes the last child
            // of the first element the expression selects.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        XElement element = configfile.Root.XPathSelectElement(xPression);
                        element.Add(xml);
                        configfile.Save(configInfo.ConfigFile);
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(xPression + " Element not found in Config.Xml");
                    }
                    catch (Exception)
                    {
                        throw;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Removes an element value from an XML node in the config file.
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="xPression">Xml Path Expression</param>
        /// <param name="value">Value to be removed</param>
        public static void DeleteConfigInfoNodeEntry(ConfigFileInfo configInfo, string xPression, string value)
        {
            // Removes at most one element, the first among those the expression selects whose text
            // equals value.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);

                        // A null value is treated as empty text, so it matches an empty element.
                        string match = value ?? string.Empty;
                        // XElement.Value concatenates all descendant text, and the comparison is
                        // exact and case-sensitive. For example, with xPression "List/Item" over
                        // <List><Item>A</Item><Item>B</Item></List> and value "B", the second Item
                        // is removed and the first stays.
                        XElement element = configfile.Root.XPathSelectElements(xPression).FirstOrDefault(x => x.Value == match);
                        // The file is saved only when something was removed; no match leaves it
                        // untouched and raises no error.
                        if (element != null)
                        {
                            element.Remove();
                            configfile.Save(configInfo.ConfigFile);
                        }
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(xPression + " Element not found in Config.Xml");
                    }
                    catch (Exception)
                    {
                        throw;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception)
            {
                throw;
            }

        }
        /// <summary>
        /// Returns the value of an XML element in the config file.
        /// </summary>
        /// <param name="configInfo">ConfigFile Information</param>
        /// <param name="xPression">Xml Path Expression</param>
        /// <param name="encrypted">Is the value encrypted</param>
        /// <returns>String</returns>
        public static string GetElementValue(ConfigFileInfo configInfo, string xPression, bool encrypted)
        {
            // Reads the text of the first element the expression selects and returns null when
            // nothing matches, where the name-based readers throw instead.
            try
            {
                if (configInfo.ConfigFile == string.Empty || configInfo.ConfigFile == null)
                    throw new System.ArgumentException("configFile");
                if (VerifyConfig(configInfo))
                {
                    try
                    {
                        XDocument configfile = XDocument.Load(configInfo.ConfigFile);
                        XElement element = configfile.Root.XPathSelectElement(xPression);
                        if (element != null)
                        {
                            // Encrypted text is trimmed before decryption, so whitespace or line
                            // breaks around it in the file do not reach ReturnDecryptedPassword;
                            // plain values are returned untrimmed.
                            if (encrypted)
                                return Security.ConvertToUnsecureString(Security.ReturnDecryptedPassword(element.Value.Trim()));
                            else
                                return element.Value;
                        }
                        else
                            return null;
                    }
                    catch (NullReferenceException)
                    {
                        throw new System.NullReferenceException(xPression + " Element not found in Config.Xml");
                    }
                    catch (Exception)
                    {
                        throw;
                    }
                }
                else
                {
                    throw new System.ApplicationException("Error in validating the config xml file.");
                }
            }
            catch (Exception)
            {
                throw;
            }

        }

        /// <summary>
        /// Takes an XML Collection and returns an XML Value of Element/Element
        /// </summary>
        /// <param name="xml">IEnumerable XML Element</param>
        /// <param name="parent">Parent Name</param>
        /// <param name="parm">Element Name</param>
        /// <param name="encrypted">Is the element encrypted</param>
        /// <returns>Value of the Element</returns>
        public static string GetElementValue(this IEnumerable<XElement> xml, string parent, string parm, bool encrypted)
        {

            // Works on an in-memory collection and reads no file. SingleOrDefault over the
            // selected values returns null when no parm lies under a parent element, and throws
            // InvalidOperationException when there is more than one.
            if (!encrypted)
            {
                return xml.Descendants(parent).Descendants(parm).Select(p => p.Value).SingleOrDefault();


            }
            else
                return Security.ConvertToUnsecureString(Security.ReturnDecryptedPassword(xml.Descendants(parent).Descendants(parm).Select(p => p.Value).SingleOrDefault()));
        }

        /// <summary>
        /// Takes an XML Collection and returns an Attribute Value of Element/Element
        /// </summary>
        /// <param name="xml">IEnumerable XML Element</param>
        /// <param name="parent">Parent Name</param>
        /// <param name="attribute">Element Name</param>
        /// <param name="encrypted">Is the element encrypted</param>
        /// <returns>Value of the Element</returns>
        public static string GetAttributValue(this IEnumerable<XElement> xml, string parent, string attribute, bool encrypted)
        {

            // Elements looks only at direct children named parent of the given elements, not
            // deeper descendants. No matching attribute makes Value throw NullReferenceException;
            // two or more make SingleOrDefault throw InvalidOperationException.
            if (!encrypted)
            {
                return xml.Elements(parent).Attributes(attribute).SingleOrDefault().Value;


            }
            else
                return Security.ConvertToUnsecureString(Security.ReturnDecryptedPassword(xml.Elements(parent).Attributes(attribute).SingleOrDefault().Value));
        }

        /// <summary>
        /// Given a name it returns the parents to the root in ../ notation
        /// </summary>
        /// <param name="name">Name to be parented</param>
        /// <param name="root">Root source of XML name</param>
        /// <param name="xml">XML Source</param>
        /// <returns></returns>
        public static string Parents(this XName name, XName root, XElement xml)
        {
            // Builds a slash-separated path of the ancestors of the element named name, from just
            // below root down to its immediate parent; neither the element itself nor root is
            // included. Each name is looked up again among the descendants of xml, so every name
            // on the path must be unique there or SingleOrDefault throws, and an absent name
            // leaves el null and throws NullReferenceException.
            string ParentName = name.LocalName;
            string returnValue = string.Empty;
            do
            {
                // Lookups use the local name with no namespace, so elements that belong to a
                // namespace are not found.
                XElement el = (from p in xml.Descendants(ParentName) select p).SingleOrDefault();
                if (el.Parent != null && el.Parent.Name.LocalName != root.LocalName)
                {
                    // Names are prepended, so the path reads from outermost to innermost. Example:
                    // in <Config><A><B><C/></B></A></Config> with name C and root Config, the
                    // first pass gives "/B", the second gives "/A/B", and since A's parent is
                    // Config the loop ends with "/A/B".
                    returnValue = slash + el.Parent.Name.LocalName + returnValue;
                    ParentName = el.Parent.Name.LocalName;
                }
                else
                    return returnValue;

            } while ((from p in xml.Descendants(ParentName) select p).SingleOrDefault().Parent != null && (from p in xml.Descendants(ParentName) select p).SingleOrDefault().Parent.Name.LocalName != root.LocalName);
            // The loop condition repeats the parent test the body makes, so it stops before any
            // step that would reach root or a parentless element; an element directly under root
            // yields an empty string.
            return returnValue;
        }

        /// <summary>
        /// Collects the trimmed text of every descendant named parm under the given elements, in
        /// document order, into one MailAddressCollection.
        /// </summary>
        public static MailAddressCollection CreateAddressCollection(this IEnumerable<XElement> mailAddresses, string parm)
        {
            try
            {
                MailAddressCollection returnCollection = new MailAddressCollection();
                foreach (XElement el in mailAddresses.Descendants(parm))
                {
                    // MailAddressCollection.Add(string) parses its argument, so one element may
                    // hold several comma-separated addresses. Text that is not a valid address
                    // throws FormatException and empty text throws ArgumentException, and the
                    // catch below passes both to the caller.
                    returnCollection.Add(el.Value.Trim());
                }
                return returnCollection;
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }
    }

}
