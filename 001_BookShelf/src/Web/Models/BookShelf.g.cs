namespace BookShelf.Web.Models {
    using System;
    using System.ComponentModel.DataAnnotations;
    using System.Runtime.Serialization;
    using System.Xml.Serialization;
    using System.ServiceModel.DomainServices;
    using System.ServiceModel.DomainServices.Client;
    using BookShelf.Web.Models;
    
    
    /// <summary>
    /// NOTE: This document was automatically generated based on the domain. Any changes in this document will be
    /// lost when the document is regenerated.
    /// </summary>
    [DataContractAttribute(Namespace="http://schemas.datacontract.org/2004/07/BookShelf.Web.Models")]
    public sealed class Member : Entity {
        private EntityCollection<Book> _books;
        private EntityCollection<Checkout> _checkouts;
        private DateTime _joinDate;
        private DateTime _loginDate;
        private string _memberAlias;
        private int _memberID;
        private string _memberName;
        private string _memberOffice;
        private string _password;
        public Member() {
        }
        [XmlIgnore()]
        [AssociationAttribute("Member_Book", "MemberID", "MemberID")]
        public EntityCollection<Book> Books {
            get {
                if ((this._books == null)) {
                    this._books = new EntityCollection<Book>(this, "Books", this.FilterBooks, this.AttachBooks, this.DetachBooks);
                }
                return this._books;
            }
        }
        [XmlIgnore()]
        [AssociationAttribute("Member_Checkout", "MemberID", "MemberID")]
        public EntityCollection<Checkout> Checkouts {
            get {
                if ((this._checkouts == null)) {
                    this._checkouts = new EntityCollection<Checkout>(this, "Checkouts", this.FilterCheckouts, this.AttachCheckouts, this.DetachCheckouts);
                }
                return this._checkouts;
            }
        }
        [DataMemberAttribute()]
        public DateTime JoinDate {
            get {
                return this._joinDate;
            }
            set {
                if ((this._joinDate != value)) {
                    this.RaiseDataMemberChanging("JoinDate");
                    this.ValidateProperty("JoinDate", value);
                    this._joinDate = value;
                    this.RaiseDataMemberChanged("JoinDate");
                }
            }
        }
        [DataMemberAttribute()]
        public DateTime LoginDate {
            get {
                return this._loginDate;
            }
            set {
                if ((this._loginDate != value)) {
                    this.RaiseDataMemberChanging("LoginDate");
                    this.ValidateProperty("LoginDate", value);
                    this._loginDate = value;
                    this.RaiseDataMemberChanged("LoginDate");
                }
            }
        }
        [DataMemberAttribute()]
        [Required()]
        [StringLength(8)]
        public string MemberAlias {
            get {
                return this._memberAlias;
            }
            set {
                if ((this._memberAlias != value)) {
                    this.RaiseDataMemberChanging("MemberAlias");
                    this.ValidateProperty("MemberAlias", value);
                    this._memberAlias = value;
                    this.RaiseDataMemberChanged("MemberAlias");
                }
            }
        }
        [DataMemberAttribute()]
        [RoundtripOriginal()]
        [Editable(false, AllowInitialValue=true)]
        [Key()]
        public int MemberID {
            get {
                return this._memberID;
            }
            set {
                if ((this._memberID != value)) {
                    this.ValidateProperty("MemberID", value);
                    this._memberID = value;
                    this.RaisePropertyChanged("MemberID");
                }
            }
        }
        [DataMemberAttribute()]
        [Required()]
        [StringLength(128)]
        public string MemberName {
            get {
                return this._memberName;
            }
            set {
                if ((this._memberName != value)) {
                    this.RaiseDataMemberChanging("MemberName");
                    this.ValidateProperty("MemberName", value);
                    this._memberName = value;
                    this.RaiseDataMemberChanged("MemberName");
                }
            }
        }
        [DataMemberAttribute()]
        [Required()]
        [StringLength(50)]
        public string MemberOffice {
            get {
                return this._memberOffice;
            }
            set {
                if ((this._memberOffice != value)) {
                    this.RaiseDataMemberChanging("MemberOffice");
                    this.ValidateProperty("MemberOffice", value);
                    this._memberOffice = value;
                    this.RaiseDataMemberChanged("MemberOffice");
                }
            }
        }
        [DataMemberAttribute()]
        [Required()]
        [StringLength(128)]
        public string Password {
            get {
                return this._password;
            }
            set {
                if ((this._password != value)) {
                    this.RaiseDataMemberChanging("Password");
                    this.ValidateProperty("Password", value);
                    this._password = value;
                    this.RaiseDataMemberChanged("Password");
                }
            }
        }
        private void AttachBooks(Book entity) {
            entity.Member = this;
        }
        
        private void DetachBooks(Book entity) {
            entity.Member = null;
        }
        
        private bool FilterBooks(Book entity) {
            return (entity.MemberID == this.MemberID);
        }
        
        private void AttachCheckouts(Checkout entity) {
            entity.Member = this;
        }
        
        private void DetachCheckouts(Checkout entity) {
            entity.Member = null;
        }
        
        private bool FilterCheckouts(Checkout entity) {
            return (entity.MemberID == this.MemberID);
        }
        
        public override object GetIdentity() {
            return this._memberID;
        }
    }
}
