namespace RadioSender.SiSOAP3 {

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlType(AnonymousType=true, Namespace="https://www.sportident.com:8453/stamps/soap")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class SelectStampsCountControlRequest : object, System.ComponentModel.INotifyPropertyChanged {
        
        private long param0Field;

        private int param1Field;
        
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
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public int param1 {
            get {
                return this.param1Field;
            }
            set {
                this.param1Field = value;
                this.RaisePropertyChanged("param1");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            if ((this.PropertyChanged != null)) {
                this.PropertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class StampsPortClient : System.ServiceModel.ClientBase<RadioSender.SiSOAP3.StampsPort>, RadioSender.SiSOAP3.StampsPort {
        
        public StampsPortClient() {
        }
        
        public StampsPortClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public StampsPortClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public StampsPortClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public StampsPortClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampsCountBtwTimeResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampsCountBtwTime(RadioSender.SiSOAP3.SelectStampsCountBtwTimeRequest1 request) {
            return base.Channel.SelectStampsCountBtwTime(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampsCountBtwTimeResponse SelectStampsCountBtwTime(RadioSender.SiSOAP3.SelectStampsCountBtwTimeRequest SelectStampsCountBtwTimeRequest) {
            RadioSender.SiSOAP3.SelectStampsCountBtwTimeRequest1 inValue = new RadioSender.SiSOAP3.SelectStampsCountBtwTimeRequest1();
            inValue.SelectStampsCountBtwTimeRequest = SelectStampsCountBtwTimeRequest;
            RadioSender.SiSOAP3.SelectStampsCountBtwTimeResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampsCountBtwTime(inValue);
            return retVal.SelectStampsCountBtwTimeResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampsCountResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampsCount(RadioSender.SiSOAP3.SelectStampsCountRequest1 request) {
            return base.Channel.SelectStampsCount(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampsCountResponse SelectStampsCount(RadioSender.SiSOAP3.SelectStampsCountRequest SelectStampsCountRequest) {
            RadioSender.SiSOAP3.SelectStampsCountRequest1 inValue = new RadioSender.SiSOAP3.SelectStampsCountRequest1();
            inValue.SelectStampsCountRequest = SelectStampsCountRequest;
            RadioSender.SiSOAP3.SelectStampsCountResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampsCount(inValue);
            return retVal.SelectStampsCountResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampsCountCardIdBtwTimeResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampsCountCardIdBtwTime(RadioSender.SiSOAP3.SelectStampsCountCardIdBtwTimeRequest1 request) {
            return base.Channel.SelectStampsCountCardIdBtwTime(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampsCountCardIdBtwTimeResponse SelectStampsCountCardIdBtwTime(RadioSender.SiSOAP3.SelectStampsCountCardIdBtwTimeRequest SelectStampsCountCardIdBtwTimeRequest) {
            RadioSender.SiSOAP3.SelectStampsCountCardIdBtwTimeRequest1 inValue = new RadioSender.SiSOAP3.SelectStampsCountCardIdBtwTimeRequest1();
            inValue.SelectStampsCountCardIdBtwTimeRequest = SelectStampsCountCardIdBtwTimeRequest;
            RadioSender.SiSOAP3.SelectStampsCountCardIdBtwTimeResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampsCountCardIdBtwTime(inValue);
            return retVal.SelectStampsCountCardIdBtwTimeResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampsCountCardIdResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampsCountCardId(RadioSender.SiSOAP3.SelectStampsCountCardIdRequest1 request) {
            return base.Channel.SelectStampsCountCardId(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampsCountCardIdResponse SelectStampsCountCardId(RadioSender.SiSOAP3.SelectStampsCountCardIdRequest SelectStampsCountCardIdRequest) {
            RadioSender.SiSOAP3.SelectStampsCountCardIdRequest1 inValue = new RadioSender.SiSOAP3.SelectStampsCountCardIdRequest1();
            inValue.SelectStampsCountCardIdRequest = SelectStampsCountCardIdRequest;
            RadioSender.SiSOAP3.SelectStampsCountCardIdResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampsCountCardId(inValue);
            return retVal.SelectStampsCountCardIdResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampListFromEventBtwTimeResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampListFromEventBtwTime(RadioSender.SiSOAP3.SelectStampListFromEventBtwTimeRequest1 request) {
            return base.Channel.SelectStampListFromEventBtwTime(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampListFromEventBtwTimeResponse SelectStampListFromEventBtwTime(RadioSender.SiSOAP3.SelectStampListFromEventBtwTimeRequest SelectStampListFromEventBtwTimeRequest) {
            RadioSender.SiSOAP3.SelectStampListFromEventBtwTimeRequest1 inValue = new RadioSender.SiSOAP3.SelectStampListFromEventBtwTimeRequest1();
            inValue.SelectStampListFromEventBtwTimeRequest = SelectStampListFromEventBtwTimeRequest;
            RadioSender.SiSOAP3.SelectStampListFromEventBtwTimeResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampListFromEventBtwTime(inValue);
            return retVal.SelectStampListFromEventBtwTimeResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.InsertStampListResponse1 RadioSender.SiSOAP3.StampsPort.InsertStampList(RadioSender.SiSOAP3.InsertStampListRequest1 request) {
            return base.Channel.InsertStampList(request);
        }
        
        public RadioSender.SiSOAP3.InsertStampListResponse InsertStampList(RadioSender.SiSOAP3.InsertStampListRequest InsertStampListRequest) {
            RadioSender.SiSOAP3.InsertStampListRequest1 inValue = new RadioSender.SiSOAP3.InsertStampListRequest1();
            inValue.InsertStampListRequest = InsertStampListRequest;
            RadioSender.SiSOAP3.InsertStampListResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).InsertStampList(inValue);
            return retVal.InsertStampListResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.InsertStampResponse1 RadioSender.SiSOAP3.StampsPort.InsertStamp(RadioSender.SiSOAP3.InsertStampRequest1 request) {
            return base.Channel.InsertStamp(request);
        }
        
        public RadioSender.SiSOAP3.InsertStampResponse InsertStamp(RadioSender.SiSOAP3.InsertStampRequest InsertStampRequest) {
            RadioSender.SiSOAP3.InsertStampRequest1 inValue = new RadioSender.SiSOAP3.InsertStampRequest1();
            inValue.InsertStampRequest = InsertStampRequest;
            RadioSender.SiSOAP3.InsertStampResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).InsertStamp(inValue);
            return retVal.InsertStampResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampListByCardIdBtwTimeResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampListByCardIdBtwTime(RadioSender.SiSOAP3.SelectStampListByCardIdBtwTimeRequest1 request) {
            return base.Channel.SelectStampListByCardIdBtwTime(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampListByCardIdBtwTimeResponse SelectStampListByCardIdBtwTime(RadioSender.SiSOAP3.SelectStampListByCardIdBtwTimeRequest SelectStampListByCardIdBtwTimeRequest) {
            RadioSender.SiSOAP3.SelectStampListByCardIdBtwTimeRequest1 inValue = new RadioSender.SiSOAP3.SelectStampListByCardIdBtwTimeRequest1();
            inValue.SelectStampListByCardIdBtwTimeRequest = SelectStampListByCardIdBtwTimeRequest;
            RadioSender.SiSOAP3.SelectStampListByCardIdBtwTimeResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampListByCardIdBtwTime(inValue);
            return retVal.SelectStampListByCardIdBtwTimeResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampListByControlResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampListByControl(RadioSender.SiSOAP3.SelectStampListByControlRequest1 request) {
            return base.Channel.SelectStampListByControl(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampListByControlResponse SelectStampListByControl(RadioSender.SiSOAP3.SelectStampListByControlRequest SelectStampListByControlRequest) {
            RadioSender.SiSOAP3.SelectStampListByControlRequest1 inValue = new RadioSender.SiSOAP3.SelectStampListByControlRequest1();
            inValue.SelectStampListByControlRequest = SelectStampListByControlRequest;
            RadioSender.SiSOAP3.SelectStampListByControlResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampListByControl(inValue);
            return retVal.SelectStampListByControlResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectEventNameByIdResponse1 RadioSender.SiSOAP3.StampsPort.SelectEventNameById(RadioSender.SiSOAP3.SelectEventNameByIdRequest1 request) {
            return base.Channel.SelectEventNameById(request);
        }
        
        public RadioSender.SiSOAP3.SelectEventNameByIdResponse SelectEventNameById(RadioSender.SiSOAP3.SelectEventNameByIdRequest SelectEventNameByIdRequest) {
            RadioSender.SiSOAP3.SelectEventNameByIdRequest1 inValue = new RadioSender.SiSOAP3.SelectEventNameByIdRequest1();
            inValue.SelectEventNameByIdRequest = SelectEventNameByIdRequest;
            RadioSender.SiSOAP3.SelectEventNameByIdResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectEventNameById(inValue);
            return retVal.SelectEventNameByIdResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampListFromEventResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampListFromEvent(RadioSender.SiSOAP3.SelectStampListFromEventRequest1 request) {
            return base.Channel.SelectStampListFromEvent(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampListFromEventResponse SelectStampListFromEvent(RadioSender.SiSOAP3.SelectStampListFromEventRequest SelectStampListFromEventRequest) {
            RadioSender.SiSOAP3.SelectStampListFromEventRequest1 inValue = new RadioSender.SiSOAP3.SelectStampListFromEventRequest1();
            inValue.SelectStampListFromEventRequest = SelectStampListFromEventRequest;
            RadioSender.SiSOAP3.SelectStampListFromEventResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampListFromEvent(inValue);
            return retVal.SelectStampListFromEventResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampsCountControlBtwTimeResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampsCountControlBtwTime(RadioSender.SiSOAP3.SelectStampsCountControlBtwTimeRequest1 request) {
            return base.Channel.SelectStampsCountControlBtwTime(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampsCountControlBtwTimeResponse SelectStampsCountControlBtwTime(RadioSender.SiSOAP3.SelectStampsCountControlBtwTimeRequest SelectStampsCountControlBtwTimeRequest) {
            RadioSender.SiSOAP3.SelectStampsCountControlBtwTimeRequest1 inValue = new RadioSender.SiSOAP3.SelectStampsCountControlBtwTimeRequest1();
            inValue.SelectStampsCountControlBtwTimeRequest = SelectStampsCountControlBtwTimeRequest;
            RadioSender.SiSOAP3.SelectStampsCountControlBtwTimeResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampsCountControlBtwTime(inValue);
            return retVal.SelectStampsCountControlBtwTimeResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectEventIdByNameResponse1 RadioSender.SiSOAP3.StampsPort.SelectEventIdByName(RadioSender.SiSOAP3.SelectEventIdByNameRequest1 request) {
            return base.Channel.SelectEventIdByName(request);
        }
        
        public RadioSender.SiSOAP3.SelectEventIdByNameResponse SelectEventIdByName(RadioSender.SiSOAP3.SelectEventIdByNameRequest SelectEventIdByNameRequest) {
            RadioSender.SiSOAP3.SelectEventIdByNameRequest1 inValue = new RadioSender.SiSOAP3.SelectEventIdByNameRequest1();
            inValue.SelectEventIdByNameRequest = SelectEventIdByNameRequest;
            RadioSender.SiSOAP3.SelectEventIdByNameResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectEventIdByName(inValue);
            return retVal.SelectEventIdByNameResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampListByControlBtwTimeResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampListByControlBtwTime(RadioSender.SiSOAP3.SelectStampListByControlBtwTimeRequest1 request) {
            return base.Channel.SelectStampListByControlBtwTime(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampListByControlBtwTimeResponse SelectStampListByControlBtwTime(RadioSender.SiSOAP3.SelectStampListByControlBtwTimeRequest SelectStampListByControlBtwTimeRequest) {
            RadioSender.SiSOAP3.SelectStampListByControlBtwTimeRequest1 inValue = new RadioSender.SiSOAP3.SelectStampListByControlBtwTimeRequest1();
            inValue.SelectStampListByControlBtwTimeRequest = SelectStampListByControlBtwTimeRequest;
            RadioSender.SiSOAP3.SelectStampListByControlBtwTimeResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampListByControlBtwTime(inValue);
            return retVal.SelectStampListByControlBtwTimeResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampListByCardIdResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampListByCardId(RadioSender.SiSOAP3.SelectStampListByCardIdRequest1 request) {
            return base.Channel.SelectStampListByCardId(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampListByCardIdResponse SelectStampListByCardId(RadioSender.SiSOAP3.SelectStampListByCardIdRequest SelectStampListByCardIdRequest) {
            RadioSender.SiSOAP3.SelectStampListByCardIdRequest1 inValue = new RadioSender.SiSOAP3.SelectStampListByCardIdRequest1();
            inValue.SelectStampListByCardIdRequest = SelectStampListByCardIdRequest;
            RadioSender.SiSOAP3.SelectStampListByCardIdResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampListByCardId(inValue);
            return retVal.SelectStampListByCardIdResponse;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RadioSender.SiSOAP3.SelectStampsCountControlResponse1 RadioSender.SiSOAP3.StampsPort.SelectStampsCountControl(RadioSender.SiSOAP3.SelectStampsCountControlRequest1 request) {
            return base.Channel.SelectStampsCountControl(request);
        }
        
        public RadioSender.SiSOAP3.SelectStampsCountControlResponse SelectStampsCountControl(RadioSender.SiSOAP3.SelectStampsCountControlRequest SelectStampsCountControlRequest) {
            RadioSender.SiSOAP3.SelectStampsCountControlRequest1 inValue = new RadioSender.SiSOAP3.SelectStampsCountControlRequest1();
            inValue.SelectStampsCountControlRequest = SelectStampsCountControlRequest;
            RadioSender.SiSOAP3.SelectStampsCountControlResponse1 retVal = ((RadioSender.SiSOAP3.StampsPort)(this)).SelectStampsCountControl(inValue);
            return retVal.SelectStampsCountControlResponse;
        }
    }
}
