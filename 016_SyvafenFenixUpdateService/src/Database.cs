namespace Syvafen.Fenix.UpdateService {

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true)]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="", IsNullable=false)]
    public class database {

        private string serverField;

        private string nameField;

        private string oDBCField;

        private string dbLoginField;

        private string dbPwdField;

        private string uLoginField;

        private string uPwdField;

        private databaseMakeBackup makeBackupField;

        private string backupFolderField;

        private string tempFolderField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string Server {
            get {
                return this.serverField;
            }
            set {
                this.serverField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ODBC {
            get {
                return this.oDBCField;
            }
            set {
                this.oDBCField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string DbLogin {
            get {
                return this.dbLoginField;
            }
            set {
                this.dbLoginField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string DbPwd {
            get {
                return this.dbPwdField;
            }
            set {
                this.dbPwdField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ULogin {
            get {
                return this.uLoginField;
            }
            set {
                this.uLoginField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string UPwd {
            get {
                return this.uPwdField;
            }
            set {
                this.uPwdField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public databaseMakeBackup MakeBackup {
            get {
                return this.makeBackupField;
            }
            set {
                this.makeBackupField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string BackupFolder {
            get {
                return this.backupFolderField;
            }
            set {
                this.backupFolderField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string TempFolder {
            get {
                return this.tempFolderField;
            }
            set {
                this.tempFolderField = value;
            }
        }
    }
}
