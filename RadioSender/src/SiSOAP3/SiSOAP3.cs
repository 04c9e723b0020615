namespace RadioSender.SiSOAP3 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class SelectStampsCountBtwTimeRequest : object, System.ComponentModel.INotifyPropertyChanged {
        
        private long param0Field;
        
        private string param1Field;
        
        private string param2Field;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public long param0 {
            get {
                return this.param0Field;
            }
            set {
                this.param0Field = value;
                this.RaisePropertyChanged("param0");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string param1 {
            get {
                return this.param1Field;
            }
            set {
                this.param1Field = value;
                this.RaisePropertyChanged("param1");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public string param2 {
            get {
                return this.param2Field;
            }
            set {
                this.param2Field = value;
                this.RaisePropertyChanged("param2");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class sreturn : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string called_FunctionField;
        
        private int errorCodeField;
        
        private int resultCountField;
        
        private string resultField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string Called_Function {
            get {
                return this.called_FunctionField;
            }
            set {
                this.called_FunctionField = value;
                this.RaisePropertyChanged("Called_Function");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public int errorCode {
            get {
                return this.errorCodeField;
            }
            set {
                this.errorCodeField = value;
                this.RaisePropertyChanged("errorCode");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public int resultCount {
            get {
                return this.resultCountField;
            }
            set {
                this.resultCountField = value;
                this.RaisePropertyChanged("resultCount");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=3)]
        public string result {
            get {
                return this.resultField;
            }
            set {
                this.resultField = value;
                this.RaisePropertyChanged("result");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class isoapstamps : object, System.ComponentModel.INotifyPropertyChanged {
        
        private int id_stampField;
        
        private long id_eventField;
        
        private int stamp_card_idField;
        
        private int stamp_control_codeField;
        
        private int stamp_control_modeField;
        
        private bool stamp_control_modeFieldSpecified;
        
        private int stamp_station_serialField;

        private bool stamp_station_serialFieldSpecified;

        private int stamp_pointerField;

        private int stamp_typeField;

        private bool stamp_typeFieldSpecified;

        private string stamp_readout_datetimeField;

        private int stamp_punch_timesiField;
        
        private bool stamp_punch_timesiFieldSpecified;
        
        private string stamp_punch_datetimeField;

        private int stamp_punch_msField;

        private bool stamp_punch_msFieldSpecified;

        private int stamp_punch_wdayField;

        private string last_modificationField;

        private int id_pkField;

        private bool id_pkFieldSpecified;

        public isoapstamps() {
            this.id_stampField = 0;
            this.stamp_pointerField = 0;
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        [System.ComponentModel.DefaultValueAttribute(0)]
        public int id_stamp {
            get {
                return this.id_stampField;
            }
            set {
                this.id_stampField = value;
                this.RaisePropertyChanged("id_stamp");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public long id_event {
            get {
                return this.id_eventField;
            }
            set {
                this.id_eventField = value;
                this.RaisePropertyChanged("id_event");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public int stamp_card_id {
            get {
                return this.stamp_card_idField;
            }
            set {
                this.stamp_card_idField = value;
                this.RaisePropertyChanged("stamp_card_id");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=3)]
        public int stamp_control_code {
            get {
                return this.stamp_control_codeField;
            }
            set {
                this.stamp_control_codeField = value;
                this.RaisePropertyChanged("stamp_control_code");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=4)]
        public int stamp_control_mode {
            get {
                return this.stamp_control_modeField;
            }
            set {
                this.stamp_control_modeField = value;
                this.RaisePropertyChanged("stamp_control_mode");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stamp_control_modeSpecified {
            get {
                return this.stamp_control_modeFieldSpecified;
            }
            set {
                this.stamp_control_modeFieldSpecified = value;
                this.RaisePropertyChanged("stamp_control_modeSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=5)]
        public int stamp_station_serial {
            get {
                return this.stamp_station_serialField;
            }
            set {
                this.stamp_station_serialField = value;
                this.RaisePropertyChanged("stamp_station_serial");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stamp_station_serialSpecified {
            get {
                return this.stamp_station_serialFieldSpecified;
            }
            set {
                this.stamp_station_serialFieldSpecified = value;
                this.RaisePropertyChanged("stamp_station_serialSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=6)]
        public int stamp_pointer {
            get {
                return this.stamp_pointerField;
            }
            set {
                this.stamp_pointerField = value;
                this.RaisePropertyChanged("stamp_pointer");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=7)]
        public int stamp_type {
            get {
                return this.stamp_typeField;
            }
            set {
                this.stamp_typeField = value;
                this.RaisePropertyChanged("stamp_type");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stamp_typeSpecified {
            get {
                return this.stamp_typeFieldSpecified;
            }
            set {
                this.stamp_typeFieldSpecified = value;
                this.RaisePropertyChanged("stamp_typeSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=8)]
        public string stamp_readout_datetime {
            get {
                return this.stamp_readout_datetimeField;
            }
            set {
                this.stamp_readout_datetimeField = value;
                this.RaisePropertyChanged("stamp_readout_datetime");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=9)]
        public int stamp_punch_timesi {
            get {
                return this.stamp_punch_timesiField;
            }
            set {
                this.stamp_punch_timesiField = value;
                this.RaisePropertyChanged("stamp_punch_timesi");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stamp_punch_timesiSpecified {
            get {
                return this.stamp_punch_timesiFieldSpecified;
            }
            set {
                this.stamp_punch_timesiFieldSpecified = value;
                this.RaisePropertyChanged("stamp_punch_timesiSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=10)]
        public string stamp_punch_datetime {
            get {
                return this.stamp_punch_datetimeField;
            }
            set {
                this.stamp_punch_datetimeField = value;
                this.RaisePropertyChanged("stamp_punch_datetime");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=11)]
        public int stamp_punch_ms {
            get {
                return this.stamp_punch_msField;
            }
            set {
                this.stamp_punch_msField = value;
                this.RaisePropertyChanged("stamp_punch_ms");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stamp_punch_msSpecified {
            get {
                return this.stamp_punch_msFieldSpecified;
            }
            set {
                this.stamp_punch_msFieldSpecified = value;
                this.RaisePropertyChanged("stamp_punch_msSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=12)]
        public int stamp_punch_wday {
            get {
                return this.stamp_punch_wdayField;
            }
            set {
                this.stamp_punch_wdayField = value;
                this.RaisePropertyChanged("stamp_punch_wday");
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order = 13)]
        public string last_modification
        {
            get
            {
                return this.last_modificationField;
            }
            set
            {
                this.last_modificationField = value;
                this.RaisePropertyChanged("last_modification");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=14)]
        public int id_pk {
            get {
                return this.id_pkField;
            }
            set {
                this.id_pkField = value;
                this.RaisePropertyChanged("id_pk");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool id_pkSpecified {
            get {
                return this.id_pkFieldSpecified;
            }
            set {
                this.id_pkFieldSpecified = value;
                this.RaisePropertyChanged("id_pkSpecified");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class param0 : object, System.ComponentModel.INotifyPropertyChanged {
        
        private object[] itemsField;
        
        private ItemsChoiceType1[] itemsElementNameField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("id_event", typeof(long), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("id_pk", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("id_stamp", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("item", typeof(isoapstamps), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("last_modification", typeof(string), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_card_id", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_control_code", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_control_mode", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_pointer", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_punch_datetime", typeof(string), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_punch_ms", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_punch_timesi", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_punch_wday", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_readout_datetime", typeof(string), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_station_serial", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_type", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")]
        public object[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
                this.RaisePropertyChanged("Items");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ItemsElementName", Order=1)]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemsChoiceType1[] ItemsElementName {
            get {
                return this.itemsElementNameField;
            }
            set {
                this.itemsElementNameField = value;
                this.RaisePropertyChanged("ItemsElementName");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class @return : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string called_FunctionField;
        
        private int errorCodeField;
        
        private int resultCountField;
        
        private result resultField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string Called_Function {
            get {
                return this.called_FunctionField;
            }
            set {
                this.called_FunctionField = value;
                this.RaisePropertyChanged("Called_Function");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public int errorCode {
            get {
                return this.errorCodeField;
            }
            set {
                this.errorCodeField = value;
                this.RaisePropertyChanged("errorCode");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public int resultCount {
            get {
                return this.resultCountField;
            }
            set {
                this.resultCountField = value;
                this.RaisePropertyChanged("resultCount");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=3)]
        public result result {
            get {
                return this.resultField;
            }
            set {
                this.resultField = value;
                this.RaisePropertyChanged("result");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class result : object, System.ComponentModel.INotifyPropertyChanged {
        
        private item[] itemField;
        
        private string[] textField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("item", Order=0)]
        public item[] item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
                this.RaisePropertyChanged("item");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string[] Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
                this.RaisePropertyChanged("Text");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class item : object, System.ComponentModel.INotifyPropertyChanged {
        
        private object[] itemsField;
        
        private ItemsChoiceType[] itemsElementNameField;
        
        private string[] textField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("id_event", typeof(long), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("id_pk", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("id_stamp", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("item", typeof(item), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("last_modification", typeof(string), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_card_id", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_control_code", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_control_mode", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_pointer", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_punch_datetime", typeof(string), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_punch_ms", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_punch_timesi", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_punch_wday", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_readout_datetime", typeof(string), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_station_serial", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlElementAttribute("stamp_type", typeof(int), Order=0)]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")]
        public object[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
                this.RaisePropertyChanged("Items");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ItemsElementName", Order=1)]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemsChoiceType[] ItemsElementName {
            get {
                return this.itemsElementNameField;
            }
            set {
                this.itemsElementNameField = value;
                this.RaisePropertyChanged("ItemsElementName");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string[] Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
                this.RaisePropertyChanged("Text");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class lreturn : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string called_FunctionField;
        
        private int errorCodeField;
        
        private int resultCountField;
        
        private long resultField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string Called_Function {
            get {
                return this.called_FunctionField;
            }
            set {
                this.called_FunctionField = value;
                this.RaisePropertyChanged("Called_Function");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public int errorCode {
            get {
                return this.errorCodeField;
            }
            set {
                this.errorCodeField = value;
                this.RaisePropertyChanged("errorCode");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public int resultCount {
            get {
                return this.resultCountField;
            }
            set {
                this.resultCountField = value;
                this.RaisePropertyChanged("resultCount");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=3)]
        public long result {
            get {
                return this.resultField;
            }
            set {
                this.resultField = value;
                this.RaisePropertyChanged("result");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="https://www.sportident.com:8453/stamps/soap")]
    public partial class SelectStampsCountBtwTimeResponse : object, System.ComponentModel.INotifyPropertyChanged {
        
        private lreturn returnField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public lreturn @return {
            get {
                return this.returnField;
            }
            set {
                this.returnField = value;
                this.RaisePropertyChanged("return");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
