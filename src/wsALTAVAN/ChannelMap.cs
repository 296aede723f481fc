using System;
using System.Diagnostics;
using System.Xml.Serialization;
using System.Xml.Schema;
using System.ComponentModel;
using System.Runtime.Serialization;
namespace DRALAVIA.wsALTAVAN
{
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="ChannelMap", Namespace="http://DRALAVIA/ALTAVAN_Services")]
    [System.SerializableAttribute()]
    public class ChannelMap : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
            
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        private int LocationIDField;
        
        private System.DateTime LastUpdateField;
        
        private int Ch02Field;
        
        private int Ch03Field;
        
        private int Ch04Field;
        
        private int Ch05Field;
        
        private int Ch06Field;
        
        private int Ch07Field;
        
        private int Ch08Field;
        
        private int Ch09Field;
        
        private int Ch10Field;
        
        private int Ch11Field;
        
        private int Ch12Field;
        
        private int Ch13Field;
        
        private int Ch14Field;
        
        private int Ch15Field;
        
        private int Ch16Field;
        
        private int Ch17Field;
        
        private int Ch18Field;
        
        private int Ch19Field;
        
        private int Ch20Field;
        
        private int Ch21Field;
        
        private int Ch22Field;
        
        private int Ch23Field;
        
        private int Ch24Field;
        
        private int Ch25Field;
        
        private int Ch26Field;
        
        private int Ch27Field;
        
        private int Ch28Field;
        
        private int Ch29Field;
        
        private int Ch30Field;
        
        private int Ch31Field;
        
        private int Ch32Field;
        
        private int Ch33Field;
        
        private int Ch34Field;
        
        private int Ch35Field;
        
        private int Ch36Field;
        
        private int Ch37Field;
        
        private int Ch38Field;
        
        private int Ch39Field;
        
        private int Ch40Field;
        
        private int Ch41Field;
        
        private int Ch42Field;
        
        private int Ch43Field;
        
        private int Ch44Field;
        
        private int Ch45Field;
        
        private int Ch46Field;
        
        private int Ch47Field;
        
        private int Ch48Field;
        
        private int Ch49Field;
        
        private int Ch50Field;
        
        private int Ch51Field;
        
        private int Ch52Field;
        
        private int Ch53Field;
        
        private int Ch54Field;
        
        private int Ch55Field;
        
        private int Ch56Field;
        
        private int Ch57Field;
        
        private int Ch58Field;
        
        private int Ch59Field;
        
        private int Ch60Field;
        
        private int Ch61Field;
        
        private int Ch62Field;
        
        private int Ch63Field;
        
        private int Ch64Field;
        
        private int Ch65Field;
        
        private int Ch66Field;
        
        private int Ch67Field;
        
        private int Ch68Field;
        
        private int Ch69Field;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true)]
        public int LocationID {
            get {
                return this.LocationIDField;
            }
            set {
                if ((this.LocationIDField.Equals(value) != true)) {
                    this.LocationIDField = value;
                    this.RaisePropertyChanged("LocationID");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=1)]
        public System.DateTime LastUpdate {
            get {
                return this.LastUpdateField;
            }
            set {
                if ((this.LastUpdateField.Equals(value) != true)) {
                    this.LastUpdateField = value;
                    this.RaisePropertyChanged("LastUpdate");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=2)]
        public int Ch02 {
            get {
                return this.Ch02Field;
            }
            set {
                if ((this.Ch02Field.Equals(value) != true)) {
                    this.Ch02Field = value;
                    this.RaisePropertyChanged("Ch02");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=3)]
        public int Ch03 {
            get {
                return this.Ch03Field;
            }
            set {
                if ((this.Ch03Field.Equals(value) != true)) {
                    this.Ch03Field = value;
                    this.RaisePropertyChanged("Ch03");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=4)]
        public int Ch04 {
            get {
                return this.Ch04Field;
            }
            set {
                if ((this.Ch04Field.Equals(value) != true)) {
                    this.Ch04Field = value;
                    this.RaisePropertyChanged("Ch04");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=5)]
        public int Ch05 {
            get {
                return this.Ch05Field;
            }
            set {
                if ((this.Ch05Field.Equals(value) != true)) {
                    this.Ch05Field = value;
                    this.RaisePropertyChanged("Ch05");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=6)]
        public int Ch06 {
            get {
                return this.Ch06Field;
            }
            set {
                if ((this.Ch06Field.Equals(value) != true)) {
                    this.Ch06Field = value;
                    this.RaisePropertyChanged("Ch06");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=7)]
        public int Ch07 {
            get {
                return this.Ch07Field;
            }
            set {
                if ((this.Ch07Field.Equals(value) != true)) {
                    this.Ch07Field = value;
                    this.RaisePropertyChanged("Ch07");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=8)]
        public int Ch08 {
            get {
                return this.Ch08Field;
            }
            set {
                if ((this.Ch08Field.Equals(value) != true)) {
                    this.Ch08Field = value;
                    this.RaisePropertyChanged("Ch08");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=9)]
        public int Ch09 {
            get {
                return this.Ch09Field;
            }
            set {
                if ((this.Ch09Field.Equals(value) != true)) {
                    this.Ch09Field = value;
                    this.RaisePropertyChanged("Ch09");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=10)]
        public int Ch10 {
            get {
                return this.Ch10Field;
            }
            set {
                if ((this.Ch10Field.Equals(value) != true)) {
                    this.Ch10Field = value;
                    this.RaisePropertyChanged("Ch10");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=11)]
        public int Ch11 {
            get {
                return this.Ch11Field;
            }
            set {
                if ((this.Ch11Field.Equals(value) != true)) {
                    this.Ch11Field = value;
                    this.RaisePropertyChanged("Ch11");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=12)]
        public int Ch12 {
            get {
                return this.Ch12Field;
            }
            set {
                if ((this.Ch12Field.Equals(value) != true)) {
                    this.Ch12Field = value;
                    this.RaisePropertyChanged("Ch12");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=13)]
        public int Ch13 {
            get {
                return this.Ch13Field;
            }
            set {
                if ((this.Ch13Field.Equals(value) != true)) {
                    this.Ch13Field = value;
                    this.RaisePropertyChanged("Ch13");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=14)]
        public int Ch14 {
            get {
                return this.Ch14Field;
            }
            set {
                if ((this.Ch14Field.Equals(value) != true)) {
                    this.Ch14Field = value;
                    this.RaisePropertyChanged("Ch14");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=15)]
        public int Ch15 {
            get {
                return this.Ch15Field;
            }
            set {
                if ((this.Ch15Field.Equals(value) != true)) {
                    this.Ch15Field = value;
                    this.RaisePropertyChanged("Ch15");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=16)]
        public int Ch16 {
            get {
                return this.Ch16Field;
            }
            set {
                if ((this.Ch16Field.Equals(value) != true)) {
                    this.Ch16Field = value;
                    this.RaisePropertyChanged("Ch16");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=17)]
        public int Ch17 {
            get {
                return this.Ch17Field;
            }
            set {
                if ((this.Ch17Field.Equals(value) != true)) {
                    this.Ch17Field = value;
                    this.RaisePropertyChanged("Ch17");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=18)]
        public int Ch18 {
            get {
                return this.Ch18Field;
            }
            set {
                if ((this.Ch18Field.Equals(value) != true)) {
                    this.Ch18Field = value;
                    this.RaisePropertyChanged("Ch18");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=19)]
        public int Ch19 {
            get {
                return this.Ch19Field;
            }
            set {
                if ((this.Ch19Field.Equals(value) != true)) {
                    this.Ch19Field = value;
                    this.RaisePropertyChanged("Ch19");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=20)]
        public int Ch20 {
            get {
                return this.Ch20Field;
            }
            set {
                if ((this.Ch20Field.Equals(value) != true)) {
                    this.Ch20Field = value;
                    this.RaisePropertyChanged("Ch20");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=21)]
        public int Ch21 {
            get {
                return this.Ch21Field;
            }
            set {
                if ((this.Ch21Field.Equals(value) != true)) {
                    this.Ch21Field = value;
                    this.RaisePropertyChanged("Ch21");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=22)]
        public int Ch22 {
            get {
                return this.Ch22Field;
            }
            set {
                if ((this.Ch22Field.Equals(value) != true)) {
                    this.Ch22Field = value;
                    this.RaisePropertyChanged("Ch22");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=23)]
        public int Ch23 {
            get {
                return this.Ch23Field;
            }
            set {
                if ((this.Ch23Field.Equals(value) != true)) {
                    this.Ch23Field = value;
                    this.RaisePropertyChanged("Ch23");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=24)]
        public int Ch24 {
            get {
                return this.Ch24Field;
            }
            set {
                if ((this.Ch24Field.Equals(value) != true)) {
                    this.Ch24Field = value;
                    this.RaisePropertyChanged("Ch24");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=25)]
        public int Ch25 {
            get {
                return this.Ch25Field;
            }
            set {
                if ((this.Ch25Field.Equals(value) != true)) {
                    this.Ch25Field = value;
                    this.RaisePropertyChanged("Ch25");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=26)]
        public int Ch26 {
            get {
                return this.Ch26Field;
            }
            set {
                if ((this.Ch26Field.Equals(value) != true)) {
                    this.Ch26Field = value;
                    this.RaisePropertyChanged("Ch26");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=27)]
        public int Ch27 {
            get {
                return this.Ch27Field;
            }
            set {
                if ((this.Ch27Field.Equals(value) != true)) {
                    this.Ch27Field = value;
                    this.RaisePropertyChanged("Ch27");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=28)]
        public int Ch28 {
            get {
                return this.Ch28Field;
            }
            set {
                if ((this.Ch28Field.Equals(value) != true)) {
                    this.Ch28Field = value;
                    this.RaisePropertyChanged("Ch28");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=29)]
        public int Ch29 {
            get {
                return this.Ch29Field;
            }
            set {
                if ((this.Ch29Field.Equals(value) != true)) {
                    this.Ch29Field = value;
                    this.RaisePropertyChanged("Ch29");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=30)]
        public int Ch30 {
            get {
                return this.Ch30Field;
            }
            set {
                if ((this.Ch30Field.Equals(value) != true)) {
                    this.Ch30Field = value;
                    this.RaisePropertyChanged("Ch30");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=31)]
        public int Ch31 {
            get {
                return this.Ch31Field;
            }
            set {
                if ((this.Ch31Field.Equals(value) != true)) {
                    this.Ch31Field = value;
                    this.RaisePropertyChanged("Ch31");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=32)]
        public int Ch32 {
            get {
                return this.Ch32Field;
            }
            set {
                if ((this.Ch32Field.Equals(value) != true)) {
                    this.Ch32Field = value;
                    this.RaisePropertyChanged("Ch32");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=33)]
        public int Ch33 {
            get {
                return this.Ch33Field;
            }
            set {
                if ((this.Ch33Field.Equals(value) != true)) {
                    this.Ch33Field = value;
                    this.RaisePropertyChanged("Ch33");
                }
            }
        }
   
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=34)]
        public int Ch34 {
            get {
                return this.Ch34Field;
            }
            set {
                if ((this.Ch34Field.Equals(value) != true)) {
                    this.Ch34Field = value;
                    this.RaisePropertyChanged("Ch34");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=35)]
        public int Ch35 {
            get {
                return this.Ch35Field;
            }
            set {
                if ((this.Ch35Field.Equals(value) != true)) {
                    this.Ch35Field = value;
                    this.RaisePropertyChanged("Ch35");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=36)]
        public int Ch36 {
            get {
                return this.Ch36Field;
            }
            set {
                if ((this.Ch36Field.Equals(value) != true)) {
                    this.Ch36Field = value;
                    this.RaisePropertyChanged("Ch36");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=37)]
        public int Ch37 {
            get {
                return this.Ch37Field;
            }
            set {
                if ((this.Ch37Field.Equals(value) != true)) {
                    this.Ch37Field = value;
                    this.RaisePropertyChanged("Ch37");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=38)]
        public int Ch38 {
            get {
                return this.Ch38Field;
            }
            set {
                if ((this.Ch38Field.Equals(value) != true)) {
                    this.Ch38Field = value;
                    this.RaisePropertyChanged("Ch38");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=39)]
        public int Ch39 {
            get {
                return this.Ch39Field;
            }
            set {
                if ((this.Ch39Field.Equals(value) != true)) {
                    this.Ch39Field = value;
                    this.RaisePropertyChanged("Ch39");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=40)]
        public int Ch40 {
            get {
                return this.Ch40Field;
            }
            set {
                if ((this.Ch40Field.Equals(value) != true)) {
                    this.Ch40Field = value;
                    this.RaisePropertyChanged("Ch40");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=41)]
        public int Ch41 {
            get {
                return this.Ch41Field;
            }
            set {
                if ((this.Ch41Field.Equals(value) != true)) {
                    this.Ch41Field = value;
                    this.RaisePropertyChanged("Ch41");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=42)]
        public int Ch42 {
            get {
                return this.Ch42Field;
            }
            set {
                if ((this.Ch42Field.Equals(value) != true)) {
                    this.Ch42Field = value;
                    this.RaisePropertyChanged("Ch42");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=43)]
        public int Ch43 {
            get {
                return this.Ch43Field;
            }
            set {
                if ((this.Ch43Field.Equals(value) != true)) {
                    this.Ch43Field = value;
                    this.RaisePropertyChanged("Ch43");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=44)]
        public int Ch44 {
            get {
                return this.Ch44Field;
            }
            set {
                if ((this.Ch44Field.Equals(value) != true)) {
                    this.Ch44Field = value;
                    this.RaisePropertyChanged("Ch44");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=45)]
        public int Ch45 {
            get {
                return this.Ch45Field;
            }
            set {
                if ((this.Ch45Field.Equals(value) != true)) {
                    this.Ch45Field = value;
                    this.RaisePropertyChanged("Ch45");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=46)]
        public int Ch46 {
            get {
                return this.Ch46Field;
            }
            set {
                if ((this.Ch46Field.Equals(value) != true)) {
                    this.Ch46Field = value;
                    this.RaisePropertyChanged("Ch46");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=47)]
        public int Ch47 {
            get {
                return this.Ch47Field;
            }
            set {
                if ((this.Ch47Field.Equals(value) != true)) {
                    this.Ch47Field = value;
                    this.RaisePropertyChanged("Ch47");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=48)]
        public int Ch48 {
            get {
                return this.Ch48Field;
            }
            set {
                if ((this.Ch48Field.Equals(value) != true)) {
                    this.Ch48Field = value;
                    this.RaisePropertyChanged("Ch48");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=49)]
        public int Ch49 {
            get {
                return this.Ch49Field;
            }
            set {
                if ((this.Ch49Field.Equals(value) != true)) {
                    this.Ch49Field = value;
                    this.RaisePropertyChanged("Ch49");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=50)]
        public int Ch50 {
            get {
                return this.Ch50Field;
            }
            set {
                if ((this.Ch50Field.Equals(value) != true)) {
                    this.Ch50Field = value;
                    this.RaisePropertyChanged("Ch50");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=51)]
        public int Ch51 {
            get {
                return this.Ch51Field;
            }
            set {
                if ((this.Ch51Field.Equals(value) != true)) {
                    this.Ch51Field = value;
                    this.RaisePropertyChanged("Ch51");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=52)]
        public int Ch52 {
            get {
                return this.Ch52Field;
            }
            set {
                if ((this.Ch52Field.Equals(value) != true)) {
                    this.Ch52Field = value;
                    this.RaisePropertyChanged("Ch52");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=53)]
        public int Ch53 {
            get {
                return this.Ch53Field;
            }
            set {
                if ((this.Ch53Field.Equals(value) != true)) {
                    this.Ch53Field = value;
                    this.RaisePropertyChanged("Ch53");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=54)]
        public int Ch54 {
            get {
                return this.Ch54Field;
            }
            set {
                if ((this.Ch54Field.Equals(value) != true)) {
                    this.Ch54Field = value;
                    this.RaisePropertyChanged("Ch54");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=55)]
        public int Ch55 {
            get {
                return this.Ch55Field;
            }
            set {
                if ((this.Ch55Field.Equals(value) != true)) {
                    this.Ch55Field = value;
                    this.RaisePropertyChanged("Ch55");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=56)]
        public int Ch56 {
            get {
                return this.Ch56Field;
            }
            set {
                if ((this.Ch56Field.Equals(value) != true)) {
                    this.Ch56Field = value;
                    this.RaisePropertyChanged("Ch56");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=57)]
        public int Ch57 {
            get {
                return this.Ch57Field;
            }
            set {
                if ((this.Ch57Field.Equals(value) != true)) {
                    this.Ch57Field = value;
                    this.RaisePropertyChanged("Ch57");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=58)]
        public int Ch58 {
            get {
                return this.Ch58Field;
            }
            set {
                if ((this.Ch58Field.Equals(value) != true)) {
                    this.Ch58Field = value;
                    this.RaisePropertyChanged("Ch58");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=59)]
        public int Ch59 {
            get {
                return this.Ch59Field;
            }
            set {
                if ((this.Ch59Field.Equals(value) != true)) {
                    this.Ch59Field = value;
                    this.RaisePropertyChanged("Ch59");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=60)]
        public int Ch60 {
            get {
                return this.Ch60Field;
            }
            set {
                if ((this.Ch60Field.Equals(value) != true)) {
                    this.Ch60Field = value;
                    this.RaisePropertyChanged("Ch60");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=61)]
        public int Ch61 {
            get {
                return this.Ch61Field;
            }
            set {
                if ((this.Ch61Field.Equals(value) != true)) {
                    this.Ch61Field = value;
                    this.RaisePropertyChanged("Ch61");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=62)]
        public int Ch62 {
            get {
                return this.Ch62Field;
            }
            set {
                if ((this.Ch62Field.Equals(value) != true)) {
                    this.Ch62Field = value;
                    this.RaisePropertyChanged("Ch62");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=63)]
        public int Ch63 {
            get {
                return this.Ch63Field;
            }
            set {
                if ((this.Ch63Field.Equals(value) != true)) {
                    this.Ch63Field = value;
                    this.RaisePropertyChanged("Ch63");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=64)]
        public int Ch64 {
            get {
                return this.Ch64Field;
            }
            set {
                if ((this.Ch64Field.Equals(value) != true)) {
                    this.Ch64Field = value;
                    this.RaisePropertyChanged("Ch64");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=65)]
        public int Ch65 {
            get {
                return this.Ch65Field;
            }
            set {
                if ((this.Ch65Field.Equals(value) != true)) {
                    this.Ch65Field = value;
                    this.RaisePropertyChanged("Ch65");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=66)]
        public int Ch66 {
            get {
                return this.Ch66Field;
            }
            set {
                if ((this.Ch66Field.Equals(value) != true)) {
                    this.Ch66Field = value;
                    this.RaisePropertyChanged("Ch66");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=67)]
        public int Ch67 {
            get {
                return this.Ch67Field;
            }
            set {
                if ((this.Ch67Field.Equals(value) != true)) {
                    this.Ch67Field = value;
                    this.RaisePropertyChanged("Ch67");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=68)]
        public int Ch68 {
            get {
                return this.Ch68Field;
            }
            set {
                if ((this.Ch68Field.Equals(value) != true)) {
                    this.Ch68Field = value;
                    this.RaisePropertyChanged("Ch68");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute(IsRequired=true, Order=69)]
        public int Ch69 {
            get {
                return this.Ch69Field;
            }
            set {
                if ((this.Ch69Field.Equals(value) != true)) {
                    this.Ch69Field = value;
                    this.RaisePropertyChanged("Ch69");
                }
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName)
        {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null))
            {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
