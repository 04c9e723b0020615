// The rest of the SITOS stamps SOAP proxy (SiSOAP3.cs and Reference.cs hold the other parts): the
// service contract that StampsPortClient implements, its message wrappers and body types. The
// operations SiTosControl calls (SelectEventNameById, SelectStampsCount, SelectStampListFromEvent)
// carry their fields; the others are declared only, as the client names them.
using System;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.ServiceModel.Description;
using System.ServiceModel.Dispatcher;
using System.Xml;
using System.Xml.Serialization;

namespace RadioSender.SiSOAP3
{
    [ServiceContract(Namespace = StampsPortNs.Ns, ConfigurationName = "SiSOAP3.StampsPort")]
    public interface StampsPort
    {
        [OperationContract(Action = StampsPortNs.Ns + "#InsertStamp", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        InsertStampResponse1 InsertStamp(InsertStampRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#InsertStampList", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        InsertStampListResponse1 InsertStampList(InsertStampListRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectEventIdByName", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectEventIdByNameResponse1 SelectEventIdByName(SelectEventIdByNameRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectEventNameById", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectEventNameByIdResponse1 SelectEventNameById(SelectEventNameByIdRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampListByCardId", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampListByCardIdResponse1 SelectStampListByCardId(SelectStampListByCardIdRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampListByCardIdBtwTime", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampListByCardIdBtwTimeResponse1 SelectStampListByCardIdBtwTime(SelectStampListByCardIdBtwTimeRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampListByControl", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampListByControlResponse1 SelectStampListByControl(SelectStampListByControlRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampListByControlBtwTime", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampListByControlBtwTimeResponse1 SelectStampListByControlBtwTime(SelectStampListByControlBtwTimeRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampListFromEvent", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampListFromEventResponse1 SelectStampListFromEvent(SelectStampListFromEventRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampListFromEventBtwTime", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampListFromEventBtwTimeResponse1 SelectStampListFromEventBtwTime(SelectStampListFromEventBtwTimeRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampsCount", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampsCountResponse1 SelectStampsCount(SelectStampsCountRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampsCountBtwTime", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampsCountBtwTimeResponse1 SelectStampsCountBtwTime(SelectStampsCountBtwTimeRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampsCountCardId", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampsCountCardIdResponse1 SelectStampsCountCardId(SelectStampsCountCardIdRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampsCountCardIdBtwTime", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampsCountCardIdBtwTimeResponse1 SelectStampsCountCardIdBtwTime(SelectStampsCountCardIdBtwTimeRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampsCountControl", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampsCountControlResponse1 SelectStampsCountControl(SelectStampsCountControlRequest1 request);
        [OperationContract(Action = StampsPortNs.Ns + "#SelectStampsCountControlBtwTime", ReplyAction = "*"), XmlSerializerFormat(SupportFaults = true)]
        SelectStampsCountControlBtwTimeResponse1 SelectStampsCountControlBtwTime(SelectStampsCountControlBtwTimeRequest1 request);
    }

    /// <summary>
    /// Mono's WCF client leaves the endpoint address's headers (the API key, see
    /// SiTosControl.CreateClient) out of its messages; there this writes each into every request, as
    /// .NET does: the header element holding the members of its value.
    /// </summary>
    class AddressHeadersOnMono : IEndpointBehavior, IClientMessageInspector
    {
        private ServiceEndpoint endpoint;

        public void ApplyClientBehavior(ServiceEndpoint endpoint, ClientRuntime runtime)
        {
            this.endpoint = endpoint;
            if (Type.GetType("Mono.Runtime") != null)
                runtime.MessageInspectors.Add(this);
        }

        public object BeforeSendRequest(ref Message request, IClientChannel channel)
        {
            foreach (AddressHeader h in endpoint.Address.Headers)
                request.Headers.Add(new Header(h));
            return null;
        }

        private class Header : MessageHeader
        {
            private readonly AddressHeader header;

            public Header(AddressHeader header)
            {
                this.header = header;
            }

            public override string Name => header.Name;

            public override string Namespace => header.Namespace;

            /// <summary>Mono writes the value inside an element of its type's name: its children are the contents.</summary>
            protected override void OnWriteHeaderContents(XmlDictionaryWriter writer, MessageVersion messageVersion)
            {
                var doc = new XmlDocument();
                using (XmlWriter w = doc.CreateNavigator().AppendChild())
                    header.WriteAddressHeaderContents(XmlDictionaryWriter.CreateDictionaryWriter(w));
                foreach (XmlNode n in doc.DocumentElement.ChildNodes)
                    n.WriteTo(writer);
            }
        }

        public void AfterReceiveReply(ref Message reply, object correlationState) { }
        public void AddBindingParameters(ServiceEndpoint endpoint, BindingParameterCollection parameters) { }
        public void ApplyDispatchBehavior(ServiceEndpoint endpoint, EndpointDispatcher dispatcher) { }
        public void Validate(ServiceEndpoint endpoint) { }
    }

    static class StampsPortNs
    {
        public const string Ns = "https://www.sportident.com:8453/stamps/soap";
    }

    /// <summary>The choice names of item.Items (and param0.Items), in the order the elements come.</summary>
    public enum ItemsChoiceType { id_event, id_pk, id_stamp, item, last_modification, stamp_card_id, stamp_control_code, stamp_control_mode, stamp_pointer, stamp_punch_datetime, stamp_punch_ms, stamp_punch_timesi, stamp_punch_wday, stamp_readout_datetime, stamp_station_serial, stamp_type }

    public enum ItemsChoiceType1 { id_event, id_pk, id_stamp, item, last_modification, stamp_card_id, stamp_control_code, stamp_control_mode, stamp_pointer, stamp_punch_datetime, stamp_punch_ms, stamp_punch_timesi, stamp_punch_wday, stamp_readout_datetime, stamp_station_serial, stamp_type }

    [XmlType(AnonymousType = true, Namespace = StampsPortNs.Ns)]
    public class SelectEventNameByIdRequest { [XmlElement(Order = 0)] public long param0 { get; set; } }

    [XmlType(AnonymousType = true, Namespace = StampsPortNs.Ns)]
    public class SelectEventNameByIdResponse { [XmlElement(Order = 0)] public sreturn @return { get; set; } }

    [XmlType(AnonymousType = true, Namespace = StampsPortNs.Ns)]
    public class SelectStampsCountRequest { [XmlElement(Order = 0)] public long param0 { get; set; } }

    [XmlType(AnonymousType = true, Namespace = StampsPortNs.Ns)]
    public class SelectStampsCountResponse { [XmlElement(Order = 0)] public lreturn @return { get; set; } }

    /// <summary>param0 the event, param1 the offset of the first stamp, param2 how many at most.</summary>
    [XmlType(AnonymousType = true, Namespace = StampsPortNs.Ns)]
    public class SelectStampListFromEventRequest
    {
        [XmlElement(Order = 0)] public long param0 { get; set; }
        [XmlElement(Order = 1)] public int param1 { get; set; }
        [XmlElement(Order = 2)] public int param2 { get; set; }
    }

    [XmlType(AnonymousType = true, Namespace = StampsPortNs.Ns)]
    public class SelectStampListFromEventResponse { [XmlElement(Order = 0)] public @return @return { get; set; } }

    public class InsertStampRequest { }
    public class InsertStampResponse { }
    public class InsertStampListRequest { }
    public class InsertStampListResponse { }
    public class SelectEventIdByNameRequest { }
    public class SelectEventIdByNameResponse { }
    public class SelectStampListByCardIdRequest { }
    public class SelectStampListByCardIdResponse { }
    public class SelectStampListByCardIdBtwTimeRequest { }
    public class SelectStampListByCardIdBtwTimeResponse { }
    public class SelectStampListByControlRequest { }
    public class SelectStampListByControlResponse { }
    public class SelectStampListByControlBtwTimeRequest { }
    public class SelectStampListByControlBtwTimeResponse { }
    public class SelectStampListFromEventBtwTimeRequest { }
    public class SelectStampListFromEventBtwTimeResponse { }
    public class SelectStampsCountCardIdRequest { }
    public class SelectStampsCountCardIdResponse { }
    public class SelectStampsCountCardIdBtwTimeRequest { }
    public class SelectStampsCountCardIdBtwTimeResponse { }
    public class SelectStampsCountControlResponse { }
    public class SelectStampsCountControlBtwTimeRequest { }
    public class SelectStampsCountControlBtwTimeResponse { }

    // The message wrappers: each carries its body element unwrapped.
    [MessageContract(IsWrapped = false)] public class InsertStampRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public InsertStampRequest InsertStampRequest; }
    [MessageContract(IsWrapped = false)] public class InsertStampResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public InsertStampResponse InsertStampResponse; }
    [MessageContract(IsWrapped = false)] public class InsertStampListRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public InsertStampListRequest InsertStampListRequest; }
    [MessageContract(IsWrapped = false)] public class InsertStampListResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public InsertStampListResponse InsertStampListResponse; }
    [MessageContract(IsWrapped = false)] public class SelectEventIdByNameRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectEventIdByNameRequest SelectEventIdByNameRequest; }
    [MessageContract(IsWrapped = false)] public class SelectEventIdByNameResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectEventIdByNameResponse SelectEventIdByNameResponse; }
    [MessageContract(IsWrapped = false)] public class SelectEventNameByIdRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0), XmlElement(Namespace = StampsPortNs.Ns)] public SelectEventNameByIdRequest SelectEventNameByIdRequest; }
    [MessageContract(IsWrapped = false)] public class SelectEventNameByIdResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0), XmlElement(Namespace = StampsPortNs.Ns)] public SelectEventNameByIdResponse SelectEventNameByIdResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampListByCardIdRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListByCardIdRequest SelectStampListByCardIdRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampListByCardIdResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListByCardIdResponse SelectStampListByCardIdResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampListByCardIdBtwTimeRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListByCardIdBtwTimeRequest SelectStampListByCardIdBtwTimeRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampListByCardIdBtwTimeResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListByCardIdBtwTimeResponse SelectStampListByCardIdBtwTimeResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampListByControlRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListByControlRequest SelectStampListByControlRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampListByControlResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListByControlResponse SelectStampListByControlResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampListByControlBtwTimeRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListByControlBtwTimeRequest SelectStampListByControlBtwTimeRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampListByControlBtwTimeResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListByControlBtwTimeResponse SelectStampListByControlBtwTimeResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampListFromEventRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0), XmlElement(Namespace = StampsPortNs.Ns)] public SelectStampListFromEventRequest SelectStampListFromEventRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampListFromEventResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0), XmlElement(Namespace = StampsPortNs.Ns)] public SelectStampListFromEventResponse SelectStampListFromEventResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampListFromEventBtwTimeRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListFromEventBtwTimeRequest SelectStampListFromEventBtwTimeRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampListFromEventBtwTimeResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampListFromEventBtwTimeResponse SelectStampListFromEventBtwTimeResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0), XmlElement(Namespace = StampsPortNs.Ns)] public SelectStampsCountRequest SelectStampsCountRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0), XmlElement(Namespace = StampsPortNs.Ns)] public SelectStampsCountResponse SelectStampsCountResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountBtwTimeRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountBtwTimeRequest SelectStampsCountBtwTimeRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountBtwTimeResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountBtwTimeResponse SelectStampsCountBtwTimeResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountCardIdRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountCardIdRequest SelectStampsCountCardIdRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountCardIdResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountCardIdResponse SelectStampsCountCardIdResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountCardIdBtwTimeRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountCardIdBtwTimeRequest SelectStampsCountCardIdBtwTimeRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountCardIdBtwTimeResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountCardIdBtwTimeResponse SelectStampsCountCardIdBtwTimeResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountControlRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountControlRequest SelectStampsCountControlRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountControlResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountControlResponse SelectStampsCountControlResponse; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountControlBtwTimeRequest1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountControlBtwTimeRequest SelectStampsCountControlBtwTimeRequest; }
    [MessageContract(IsWrapped = false)] public class SelectStampsCountControlBtwTimeResponse1 { [MessageBodyMember(Namespace = StampsPortNs.Ns, Order = 0)] public SelectStampsCountControlBtwTimeResponse SelectStampsCountControlBtwTimeResponse; }
}
