namespace BookShelf.Domain.Web.Models
{
    using System;
    using System.ComponentModel;
    using System.ComponentModel.DataAnnotations;
    using System.Runtime.Serialization;
    using System.ServiceModel.DomainServices.Client;
    using System.Xml.Serialization;


    /// <summary>
    /// The 'Book' entity class.
    /// </summary>
    [DataContract(Namespace="http://schemas.datacontract.org/2004/07/BookShelf.Domain.Web.Models")]
    public sealed partial class Book : Entity
    {
        
        private DateTime _addedDate;
        
        private string _asin;
        
        private string _author;
        
        private int _bookID;
        
        private EntityCollection<BookOfDay> _bookOfDays;
        
        private EntityRef<Category> _category;
        
        private int _categoryID;
        
        private EntityCollection<Checkout> _checkouts;
        
        private string _description;
        
        private EntityRef<Member> _member;
        
        private int _memberID;
        
        private DateTime _publishDate;
        
        private string _title;
        
        private string _imageSource;
        
        #region Extensibility Method Definitions
        
        /// <summary>
        /// This method is invoked from the constructor once initialization is complete.
        /// </summary>
        partial void OnCreated();
        
        /// <summary>
        /// This method is invoked before the value of the AddedDate property changes.
        /// </summary>
        partial void OnAddedDateChanging(DateTime value);
        
        /// <summary>
        /// This method is invoked after the value of the AddedDate property has changed.
        /// </summary>
        partial void OnAddedDateChanged();
        
        /// <summary>
        /// This method is invoked before the value of the ASIN property changes.
        /// </summary>
        partial void OnASINChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the ASIN property has changed.
        /// </summary>
        partial void OnASINChanged();
        
        /// <summary>
        /// This method is invoked before the value of the Author property changes.
        /// </summary>
        partial void OnAuthorChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the Author property has changed.
        /// </summary>
        partial void OnAuthorChanged();
        
        /// <summary>
        /// This method is invoked before the value of the BookID property changes.
        /// </summary>
        partial void OnBookIDChanging(int value);
        
        /// <summary>
        /// This method is invoked after the value of the BookID property has changed.
        /// </summary>
        partial void OnBookIDChanged();
        
        /// <summary>
        /// This method is invoked before the value of the CategoryID property changes.
        /// </summary>
        partial void OnCategoryIDChanging(int value);
        
        /// <summary>
        /// This method is invoked after the value of the CategoryID property has changed.
        /// </summary>
        partial void OnCategoryIDChanged();
        
        /// <summary>
        /// This method is invoked before the value of the Description property changes.
        /// </summary>
        partial void OnDescriptionChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the Description property has changed.
        /// </summary>
        partial void OnDescriptionChanged();
        
        /// <summary>
        /// This method is invoked before the value of the MemberID property changes.
        /// </summary>
        partial void OnMemberIDChanging(int value);
        
        /// <summary>
        /// This method is invoked after the value of the MemberID property has changed.
        /// </summary>
        partial void OnMemberIDChanged();
        
        /// <summary>
        /// This method is invoked before the value of the PublishDate property changes.
        /// </summary>
        partial void OnPublishDateChanging(DateTime value);
        
        /// <summary>
        /// This method is invoked after the value of the PublishDate property has changed.
        /// </summary>
        partial void OnPublishDateChanged();
        
        /// <summary>
        /// This method is invoked before the value of the Title property changes.
        /// </summary>
        partial void OnTitleChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the Title property has changed.
        /// </summary>
        partial void OnTitleChanged();
        #endregion
        
        /// <summary>
        /// Initializes a new instance of the <see cref="Book"/> class.
        /// </summary>
        public Book()
        {
            this.OnCreated();
        }
        
        /// <summary>
        /// Gets or sets the 'AddedDate' value.
        /// </summary>
        [DataMember()]
        public DateTime AddedDate
        {
            get
            {
                return this._addedDate;
            }
            set
            {
                if ((this._addedDate != value))
                {
                    this.RaiseDataMemberChanging("AddedDate");
                    this.ValidateProperty("AddedDate", value);
                    this._addedDate = value;
                    this.RaiseDataMemberChanged("AddedDate");
                    this.OnAddedDateChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'ASIN' value.
        /// </summary>
        [DataMember()]
        [Required()]
        [StringLength(10)]
        public string ASIN
        {
            get
            {
                return this._asin;
            }
            set
            {
                if ((this._asin != value))
                {
                    this.OnASINChanging(value);
                    this.RaiseDataMemberChanging("ASIN");
                    this.ValidateProperty("ASIN", value);
                    this._asin = value;
                    this.RaiseDataMemberChanged("ASIN");
                    this.OnASINChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'Author' value.
        /// </summary>
        [DataMember()]
        [Required()]
        [StringLength(256)]
        public string Author
        {
            get
            {
                return this._author;
            }
            set
            {
                if ((this._author != value))
                {
                    this.OnAuthorChanging(value);
                    this.RaiseDataMemberChanging("Author");
                    this.ValidateProperty("Author", value);
                    this._author = value;
                    this.RaiseDataMemberChanged("Author");
                    this.OnAuthorChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'BookID' value.
        /// </summary>
        [DataMember()]
        [Editable(false, AllowInitialValue=true)]
        [Key()]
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
                    this.ValidateProperty("BookID", value);
                    this._bookID = value;
                    this.RaisePropertyChanged("BookID");
                    this.OnBookIDChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets the 'BookOfDays' navigation property.
        /// </summary>
        [Association("Book_BookOfDay", "BookID", "BookID")]
        [XmlIgnore()]
        public EntityCollection<BookOfDay> BookOfDays
        {
            get
            {
                if ((this._bookOfDays == null))
                {
                    this._bookOfDays = new EntityCollection<BookOfDay>(this, "BookOfDays", this.FilterBookOfDays, this.AttachBookOfDays, this.DetachBookOfDays);
                }
                return this._bookOfDays;
            }
        }
        
        /// <summary>
        /// Gets or sets the 'Category' value.
        /// </summary>
        [Association("Category_Book", "CategoryID", "CategoryID", IsForeignKey=true)]
        [XmlIgnore()]
        public Category Category
        {
            get
            {
                if ((this._category == null))
                {
                    this._category = new EntityRef<Category>(this, "Category", this.FilterCategory);
                }
                return this._category.Entity;
            }
            set
            {
                Category category = this.Category;
                if ((category != value))
                {
                    this.ValidateProperty("Category", value);
                    if ((category != null))
                    {
                        this._category.Entity = null;
                        category.Books.Remove(this);
                    }
                    if ((value != null))
                    {
                        this.CategoryID = value.CategoryID;
                    }
                    else
                    {
                        this.CategoryID = default(int);
                    }
                    this._category.Entity = value;
                    if ((value != null))
                    {
                        value.Books.Add(this);
                    }
                    this.RaisePropertyChanged("Category");
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'CategoryID' value.
        /// </summary>
        [DataMember()]
        [RoundtripOriginal()]
        public int CategoryID
        {
            get
            {
                return this._categoryID;
            }
            set
            {
                if ((this._categoryID != value))
                {
                    this.OnCategoryIDChanging(value);
                    this.RaiseDataMemberChanging("CategoryID");
                    this.ValidateProperty("CategoryID", value);
                    this._categoryID = value;
                    this.RaiseDataMemberChanged("CategoryID");
                    this.OnCategoryIDChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets the 'Checkouts' navigation property.
        /// </summary>
        [Association("Book_Checkout", "BookID", "BookID")]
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
        /// Gets or sets the 'Description' value.
        /// </summary>
        [DataMember()]
        [Required()]
        public string Description
        {
            get
            {
                return this._description;
            }
            set
            {
                if ((this._description != value))
                {
                    this.OnDescriptionChanging(value);
                    this.RaiseDataMemberChanging("Description");
                    this.ValidateProperty("Description", value);
                    this._description = value;
                    this.RaiseDataMemberChanged("Description");
                    this.OnDescriptionChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'Member' value.
        /// </summary>
        [Association("Member_Book", "MemberID", "MemberID", IsForeignKey=true)]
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
                        member.Books.Remove(this);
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
                        value.Books.Add(this);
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
        /// Gets or sets the 'PublishDate' value.
        /// </summary>
        [DataMember()]
        public DateTime PublishDate
        {
            get
            {
                return this._publishDate;
            }
            set
            {
                if ((this._publishDate != value))
                {
                    this.OnPublishDateChanging(value);
                    this.RaiseDataMemberChanging("PublishDate");
                    this.ValidateProperty("PublishDate", value);
                    this._publishDate = value;
                    this.RaiseDataMemberChanged("PublishDate");
                    this.OnPublishDateChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'Title' value.
        /// </summary>
        [DataMember()]
        [Required()]
        [StringLength(256)]
        public string Title
        {
            get
            {
                return this._title;
            }
            set
            {
                if ((this._title != value))
                {
                    this.OnTitleChanging(value);
                    this.RaiseDataMemberChanging("Title");
                    this.ValidateProperty("Title", value);
                    this._title = value;
                    this.RaiseDataMemberChanged("Title");
                    this.OnTitleChanged();
                }
            }
        }
        
        /// <summary>
        /// Attaches the specified 'BookOfDay' entity to this entity.
        /// </summary>
        /// <param name="entity">The 'BookOfDay' instance to attach to this 'Book'.</param>
        private void AttachBookOfDays(BookOfDay entity)
        {
            entity.Book = this;
        }
        
        /// <summary>
        /// Detaches the specified 'BookOfDay' entity from this entity.
        /// </summary>
        /// <param name="entity">The 'BookOfDay' instance to detach from this 'Book'.</param>
        private void DetachBookOfDays(BookOfDay entity)
        {
            entity.Book = null;
        }
        
        /// <summary>
        /// Determines whether the specified 'BookOfDay' entity should be associated with this entity.
        /// </summary>
        /// <param name="entity">The 'BookOfDay' instance to evaluate.</param>
        /// <returns>
        /// True, if the specified 'BookOfDay' entity is associated with this entity; False, otherwise.
        /// </returns>
        private bool FilterBookOfDays(BookOfDay entity)
        {
            return (entity.BookID == this.BookID);
        }
        
        /// <summary>
        /// Determines whether the specified 'Category' entity should be associated with this entity.
        /// </summary>
        /// <param name="entity">The 'Category' instance to evaluate.</param>
        /// <returns>
        /// True, if the specified 'Category' entity is associated with this entity; False, otherwise.
        /// </returns>
        private bool FilterCategory(Category entity)
        {
            return (entity.CategoryID == this.CategoryID);
        }
        
        /// <summary>
        /// Attaches the specified 'Checkout' entity to this entity.
        /// </summary>
        /// <param name="entity">The 'Checkout' instance to attach to this 'Book'.</param>
        private void AttachCheckouts(Checkout entity)
        {
            entity.Book = this;
        }
        
        /// <summary>
        /// Detaches the specified 'Checkout' entity from this entity.
        /// </summary>
        /// <param name="entity">The 'Checkout' instance to detach from this 'Book'.</param>
        private void DetachCheckouts(Checkout entity)
        {
            entity.Book = null;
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
        /// The value of the 'BookID' property.
        /// </returns>
        public override object GetIdentity()
        {
            return this._bookID;
        }
        
        /// <summary>
        /// Gets or sets the cover image path; falls back to the image named after the 'ASIN' value.
        /// </summary>
        public string ImageSource
        {
            get
            {
                if (string.IsNullOrEmpty(this._imageSource))
                {
                    return string.Format("/Assets/Images/{0}.jpg", this.ASIN);
                }
                return this._imageSource;
            }
            set
            {
                this._imageSource = value;
            }
        }
    }
}
