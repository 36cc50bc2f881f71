namespace BookShelf.Domain.Web.Models
{
    using System;
    using System.ComponentModel.DataAnnotations;
    using System.Runtime.Serialization;
    using System.ServiceModel.DomainServices.Client;
    using System.Xml.Serialization;


    /// <summary>
    /// The 'Member' entity class.
    /// </summary>
    [DataContract(Namespace="http://schemas.datacontract.org/2004/07/BookShelf.Domain.Web.Models")]
    public sealed partial class Member : Entity
    {
        
        private EntityCollection<Book> _books;
        
        private EntityCollection<Checkout> _checkouts;
        
        private DateTime _joinDate;
        
        private DateTime _loginDate;
        
        private string _memberAlias;
        
        private int _memberID;
        
        private string _memberName;
        
        private string _memberOffice;
        
        private string _password;
        
        #region Extensibility Method Definitions
        
        /// <summary>
        /// This method is invoked from the constructor once initialization is complete.
        /// </summary>
        partial void OnCreated();
        
        /// <summary>
        /// This method is invoked before the value of the JoinDate property changes.
        /// </summary>
        partial void OnJoinDateChanging(DateTime value);
        
        /// <summary>
        /// This method is invoked after the value of the JoinDate property has changed.
        /// </summary>
        partial void OnJoinDateChanged();
        
        /// <summary>
        /// This method is invoked before the value of the LoginDate property changes.
        /// </summary>
        partial void OnLoginDateChanging(DateTime value);
        
        /// <summary>
        /// This method is invoked after the value of the LoginDate property has changed.
        /// </summary>
        partial void OnLoginDateChanged();
        
        /// <summary>
        /// This method is invoked before the value of the MemberAlias property changes.
        /// </summary>
        partial void OnMemberAliasChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the MemberAlias property has changed.
        /// </summary>
        partial void OnMemberAliasChanged();
        
        /// <summary>
        /// This method is invoked before the value of the MemberID property changes.
        /// </summary>
        partial void OnMemberIDChanging(int value);
        
        /// <summary>
        /// This method is invoked after the value of the MemberID property has changed.
        /// </summary>
        partial void OnMemberIDChanged();
        
        /// <summary>
        /// This method is invoked before the value of the MemberName property changes.
        /// </summary>
        partial void OnMemberNameChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the MemberName property has changed.
        /// </summary>
        partial void OnMemberNameChanged();
        
        /// <summary>
        /// This method is invoked before the value of the MemberOffice property changes.
        /// </summary>
        partial void OnMemberOfficeChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the MemberOffice property has changed.
        /// </summary>
        partial void OnMemberOfficeChanged();
        
        /// <summary>
        /// This method is invoked before the value of the Password property changes.
        /// </summary>
        partial void OnPasswordChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the Password property has changed.
        /// </summary>
        partial void OnPasswordChanged();
        #endregion
        
        /// <summary>
        /// Initializes a new instance of the <see cref="Member"/> class.
        /// </summary>
        public Member()
        {
            this.OnCreated();
        }
        
        /// <summary>
        /// Gets the 'Books' navigation property.
        /// </summary>
        [Association("Member_Book", "MemberID", "MemberID")]
        [XmlIgnore()]
        public EntityCollection<Book> Books
        {
            get
            {
                if ((this._books == null))
                {
                    this._books = new EntityCollection<Book>(this, "Books", this.FilterBooks, this.AttachBooks, this.DetachBooks);
                }
                return this._books;
            }
        }
        
        /// <summary>
        /// Gets the 'Checkouts' navigation property.
        /// </summary>
        [Association("Member_Checkout", "MemberID", "MemberID")]
        [XmlIgnore()]
        public EntityCollection<Checkout> Checkouts
        {
            get
            {
                if ((this._checkouts == null))
                {
                    this._checkouts = new EntityCollection<Checkout>(this, "Checkouts", this.FilterCheckouts, this.AttachCheckouts, this.DetachCheckouts);
                }
                return this._checkouts;
            }
        }
        
        /// <summary>
        /// Gets or sets the 'JoinDate' value.
        /// </summary>
        [DataMember()]
        public DateTime JoinDate
        {
            get
            {
                return this._joinDate;
            }
            set
            {
                if ((this._joinDate != value))
                {
                    this.OnJoinDateChanging(value);
                    this.RaiseDataMemberChanging("JoinDate");
                    this.ValidateProperty("JoinDate", value);
                    this._joinDate = value;
                    this.RaiseDataMemberChanged("JoinDate");
                    this.OnJoinDateChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'LoginDate' value.
        /// </summary>
        [DataMember()]
        public DateTime LoginDate
        {
            get
            {
                return this._loginDate;
            }
            set
            {
                if ((this._loginDate != value))
                {
                    this.OnLoginDateChanging(value);
                    this.RaiseDataMemberChanging("LoginDate");
                    this.ValidateProperty("LoginDate", value);
                    this._loginDate = value;
                    this.RaiseDataMemberChanged("LoginDate");
                    this.OnLoginDateChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'MemberAlias' value.
        /// </summary>
        [DataMember()]
        [Required()]
        [StringLength(8)]
        public string MemberAlias
        {
            get
            {
                return this._memberAlias;
            }
            set
            {
                if ((this._memberAlias != value))
                {
                    this.OnMemberAliasChanging(value);
                    this.RaiseDataMemberChanging("MemberAlias");
                    this.ValidateProperty("MemberAlias", value);
                    this._memberAlias = value;
                    this.RaiseDataMemberChanged("MemberAlias");
                    this.OnMemberAliasChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'MemberID' value.
        /// </summary>
        [DataMember()]
        [Editable(false, AllowInitialValue=true)]
        [Key()]
        [RoundtripOriginal()]
        public int MemberID
        {
            get
            {
                return this._memberID;
            }
            set
            {
                if ((this._memberID != value))
                {
                    this.OnMemberIDChanging(value);
                    this.ValidateProperty("MemberID", value);
                    this._memberID = value;
                    this.RaisePropertyChanged("MemberID");
                    this.OnMemberIDChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'MemberName' value.
        /// </summary>
        [DataMember()]
        [Required()]
        [StringLength(128)]
        public string MemberName
        {
            get
            {
                return this._memberName;
            }
            set
            {
                if ((this._memberName != value))
                {
                    this.OnMemberNameChanging(value);
                    this.RaiseDataMemberChanging("MemberName");
                    this.ValidateProperty("MemberName", value);
                    this._memberName = value;
                    this.RaiseDataMemberChanged("MemberName");
                    this.OnMemberNameChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'MemberOffice' value.
        /// </summary>
        [DataMember()]
        [Required()]
        [StringLength(50)]
        public string MemberOffice
        {
            get
            {
                return this._memberOffice;
            }
            set
            {
                if ((this._memberOffice != value))
                {
                    this.OnMemberOfficeChanging(value);
                    this.RaiseDataMemberChanging("MemberOffice");
                    this.ValidateProperty("MemberOffice", value);
                    this._memberOffice = value;
                    this.RaiseDataMemberChanged("MemberOffice");
                    this.OnMemberOfficeChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'Password' value.
        /// </summary>
        [DataMember()]
        [Required()]
        [StringLength(128)]
        public string Password
        {
            get
            {
                return this._password;
            }
            set
            {
                if ((this._password != value))
                {
                    this.OnPasswordChanging(value);
                    this.RaiseDataMemberChanging("Password");
                    this.ValidateProperty("Password", value);
                    this._password = value;
                    this.RaiseDataMemberChanged("Password");
                    this.OnPasswordChanged();
                }
            }
        }
        
        /// <summary>
        /// Attaches the specified 'Book' entity to this entity.
        /// </summary>
        /// <param name="entity">The 'Book' instance to attach to this 'Member'.</param>
        private void AttachBooks(Book entity)
        {
            entity.Member = this;
        }
        
        /// <summary>
        /// Detaches the specified 'Book' entity from this entity.
        /// </summary>
        /// <param name="entity">The 'Book' instance to detach from this 'Member'.</param>
        private void DetachBooks(Book entity)
        {
            entity.Member = null;
        }
        
        /// <summary>
        /// Determines whether the specified 'Book' entity should be associated with this entity.
        /// </summary>
        /// <param name="entity">The 'Book' instance to evaluate.</param>
        /// <returns>
        /// True, if the specified 'Book' entity is associated with this entity; False, otherwise.
        /// </returns>
        private bool FilterBooks(Book entity)
        {
            return (entity.MemberID == this.MemberID);
        }
        
        /// <summary>
        /// Attaches the specified 'Checkout' entity to this entity.
        /// </summary>
        /// <param name="entity">The 'Checkout' instance to attach to this 'Member'.</param>
        private void AttachCheckouts(Checkout entity)
        {
            entity.Member = this;
        }
        
        /// <summary>
        /// Detaches the specified 'Checkout' entity from this entity.
        /// </summary>
        /// <param name="entity">The 'Checkout' instance to detach from this 'Member'.</param>
        private void DetachCheckouts(Checkout entity)
        {
            entity.Member = null;
        }
        
        /// <summary>
        /// Determines whether the specified 'Checkout' entity should be associated with this entity.
        /// </summary>
        /// <param name="entity">The 'Checkout' instance to evaluate.</param>
        /// <returns>
        /// True, if the specified 'Checkout' entity is associated with this entity; False, otherwise.
        /// </returns>
        private bool FilterCheckouts(Checkout entity)
        {
            return (entity.MemberID == this.MemberID);
        }
        
        /// <summary>
        /// Returns the value of the key for this entity.
        /// </summary>
        /// <returns>
        /// The value of the 'MemberID' property.
        /// </returns>
        public override object GetIdentity()
        {
            return this._memberID;
        }
    }
}
