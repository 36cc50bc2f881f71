namespace BookShelf.Domain.Web.Models
{
    using System;
    using System.ComponentModel.DataAnnotations;
    using System.Runtime.Serialization;
    using System.ServiceModel.DomainServices.Client;
    using System.Xml.Serialization;


    /// <summary>
    /// The 'Checkout' entity class.
    /// </summary>
    [DataContract(Namespace="http://schemas.datacontract.org/2004/07/BookShelf.Domain.Web.Models")]
    public sealed partial class Checkout : Entity
    {
        
        private EntityRef<Book> _book;
        
        private int _bookID;
        
        private DateTime _checkoutDate;
        
        private int _checkoutID;
        
        private EntityRef<Member> _member;
        
        private int _memberID;
        
        private string _notes;
        
        private bool _returned;
        
        #region Extensibility Method Definitions
        
        /// <summary>
        /// This method is invoked from the constructor once initialization is complete.
        /// </summary>
        partial void OnCreated();
        
        /// <summary>
        /// This method is invoked before the value of the Book property changes.
        /// </summary>
        partial void OnBookChanging(Book value);
        
        /// <summary>
        /// This method is invoked after the value of the Book property has changed.
        /// </summary>
        partial void OnBookChanged();
        
        /// <summary>
        /// This method is invoked before the value of the BookID property changes.
        /// </summary>
        partial void OnBookIDChanging(int value);
        
        /// <summary>
        /// This method is invoked after the value of the BookID property has changed.
        /// </summary>
        partial void OnBookIDChanged();
        
        /// <summary>
        /// This method is invoked before the value of the CheckoutDate property changes.
        /// </summary>
        partial void OnCheckoutDateChanging(DateTime value);
        
        /// <summary>
        /// This method is invoked after the value of the CheckoutDate property has changed.
        /// </summary>
        partial void OnCheckoutDateChanged();
        
        /// <summary>
        /// This method is invoked before the value of the CheckoutID property changes.
        /// </summary>
        partial void OnCheckoutIDChanging(int value);
        
        /// <summary>
        /// This method is invoked after the value of the CheckoutID property has changed.
        /// </summary>
        partial void OnCheckoutIDChanged();
        
        /// <summary>
        /// This method is invoked before the value of the Member property changes.
        /// </summary>
        partial void OnMemberChanging(Member value);
        
        /// <summary>
        /// This method is invoked after the value of the Member property has changed.
        /// </summary>
        partial void OnMemberChanged();
        
        /// <summary>
        /// This method is invoked before the value of the MemberID property changes.
        /// </summary>
        partial void OnMemberIDChanging(int value);
        
        /// <summary>
        /// This method is invoked after the value of the MemberID property has changed.
        /// </summary>
        partial void OnMemberIDChanged();
        
        /// <summary>
        /// This method is invoked before the value of the Notes property changes.
        /// </summary>
        partial void OnNotesChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the Notes property has changed.
        /// </summary>
        partial void OnNotesChanged();
        
        /// <summary>
        /// This method is invoked before the value of the Returned property changes.
        /// </summary>
        partial void OnReturnedChanging(bool value);
        
        /// <summary>
        /// This method is invoked after the value of the Returned property has changed.
        /// </summary>
        partial void OnReturnedChanged();
        #endregion
        
        /// <summary>
        /// Initializes a new instance of the <see cref="Checkout"/> class.
        /// </summary>
        public Checkout()
        {
            this.OnCreated();
        }
        
        /// <summary>
        /// Gets or sets the 'Book' value.
        /// </summary>
        [Association("Book_Checkout", "BookID", "BookID", IsForeignKey=true)]
        [XmlIgnore()]
        public Book Book
        {
            get
            {
                if ((this._book == null))
                {
                    this._book = new EntityRef<Book>(this, "Book", this.FilterBook);
                }
                return this._book.Entity;
            }
            set
            {
                Book book = this.Book;
                if ((book != value))
                {
                    this.ValidateProperty("Book", value);
                    if ((book != null))
                    {
                        this._book.Entity = null;
                        book.Checkouts.Remove(this);
                    }
                    if ((value != null))
                    {
                        this.BookID = value.BookID;
                    }
                    else
                    {
                        this.BookID = default(int);
                    }
                    this._book.Entity = value;
                    if ((value != null))
                    {
                        value.Checkouts.Add(this);
                    }
                    this.RaisePropertyChanged("Book");
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'BookID' value.
        /// </summary>
        [DataMember()]
        [RoundtripOriginal()]
        public int BookID
        {
            get
            {
                return this._bookID;
            }
            set
            {
                if ((this._bookID != value))
                {
                    this.OnBookIDChanging(value);
                    this.RaiseDataMemberChanging("BookID");
                    this.ValidateProperty("BookID", value);
                    this._bookID = value;
                    this.RaiseDataMemberChanged("BookID");
                    this.OnBookIDChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'CheckoutDate' value.
        /// </summary>
        [DataMember()]
        public DateTime CheckoutDate
        {
            get
            {
                return this._checkoutDate;
            }
            set
            {
                if ((this._checkoutDate != value))
                {
                    this.OnCheckoutDateChanging(value);
                    this.RaiseDataMemberChanging("CheckoutDate");
                    this.ValidateProperty("CheckoutDate", value);
                    this._checkoutDate = value;
                    this.RaiseDataMemberChanged("CheckoutDate");
                    this.OnCheckoutDateChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'CheckoutID' value.
        /// </summary>
        [DataMember()]
        [Editable(false, AllowInitialValue=true)]
        [Key()]
        [RoundtripOriginal()]
        public int CheckoutID
        {
            get
            {
                return this._checkoutID;
            }
            set
            {
                if ((this._checkoutID != value))
                {
                    this.OnCheckoutIDChanging(value);
                    this.ValidateProperty("CheckoutID", value);
                    this._checkoutID = value;
                    this.RaisePropertyChanged("CheckoutID");
                    this.OnCheckoutIDChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'Member' value.
        /// </summary>
        [Association("Member_Checkout", "MemberID", "MemberID", IsForeignKey=true)]
        [XmlIgnore()]
        public Member Member
        {
            get
            {
                if ((this._member == null))
                {
                    this._member = new EntityRef<Member>(this, "Member", this.FilterMember);
                }
                return this._member.Entity;
            }
            set
            {
                Member member = this.Member;
                if ((member != value))
                {
                    this.ValidateProperty("Member", value);
                    if ((member != null))
                    {
                        this._member.Entity = null;
                        member.Checkouts.Remove(this);
                    }
                    if ((value != null))
                    {
                        this.MemberID = value.MemberID;
                    }
                    else
                    {
                        this.MemberID = default(int);
                    }
                    this._member.Entity = value;
                    if ((value != null))
                    {
                        value.Checkouts.Add(this);
                    }
                    this.RaisePropertyChanged("Member");
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'MemberID' value.
        /// </summary>
        [DataMember()]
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
                    this.RaiseDataMemberChanging("MemberID");
                    this.ValidateProperty("MemberID", value);
                    this._memberID = value;
                    this.RaiseDataMemberChanged("MemberID");
                    this.OnMemberIDChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'Notes' value.
        /// </summary>
        [DataMember()]
        [StringLength(500)]
        public string Notes
        {
            get
            {
                return this._notes;
            }
            set
            {
                if ((this._notes != value))
                {
                    this.OnNotesChanging(value);
                    this.RaiseDataMemberChanging("Notes");
                    this.ValidateProperty("Notes", value);
                    this._notes = value;
                    this.RaiseDataMemberChanged("Notes");
                    this.OnNotesChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'Returned' value.
        /// </summary>
        [DataMember()]
        public bool Returned
        {
            get
            {
                return this._returned;
            }
            set
            {
                if ((this._returned != value))
                {
                    this.OnReturnedChanging(value);
                    this.RaiseDataMemberChanging("Returned");
                    this.ValidateProperty("Returned", value);
                    this._returned = value;
                    this.RaiseDataMemberChanged("Returned");
                    this.OnReturnedChanged();
                }
            }
        }
        
        /// <summary>
        /// Determines whether the specified 'Book' entity should be associated with this entity.
        /// </summary>
        /// <param name="entity">The 'Book' instance to evaluate.</param>
        /// <returns>
        /// True, if the specified 'Book' entity is associated with this entity; False, otherwise.
        /// </returns>
        private bool FilterBook(Book entity)
        {
            return (entity.BookID == this.BookID);
        }
        
        /// <summary>
        /// Determines whether the specified 'Member' entity should be associated with this entity.
        /// </summary>
        /// <param name="entity">The 'Member' instance to evaluate.</param>
        /// <returns>
        /// True, if the specified 'Member' entity is associated with this entity; False, otherwise.
        /// </returns>
        private bool FilterMember(Member entity)
        {
            return (entity.MemberID == this.MemberID);
        }
        
        /// <summary>
        /// Returns the value of the key for this entity.
        /// </summary>
        /// <returns>
        /// The value of the 'CheckoutID' property.
        /// </returns>
        public override object GetIdentity()
        {
            return this._checkoutID;
        }
    }
}
