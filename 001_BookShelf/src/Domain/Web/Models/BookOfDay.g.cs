namespace BookShelf.Domain.Web.Models
{
    using System;
    using System.ComponentModel.DataAnnotations;
    using System.Runtime.Serialization;
    using System.ServiceModel.DomainServices.Client;
    using System.Xml.Serialization;


    /// <summary>
    /// The 'BookOfDay' entity class.
    /// </summary>
    [DataContract(Namespace="http://schemas.datacontract.org/2004/07/BookShelf.Domain.Web.Models")]
    public sealed partial class BookOfDay : Entity
    {
        
        private EntityRef<Book> _book;
        
        private int _bookID;
        
        private DateTime _day;
        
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
        /// This method is invoked before the value of the Day property changes.
        /// </summary>
        partial void OnDayChanging(DateTime value);
        
        /// <summary>
        /// This method is invoked after the value of the Day property has changed.
        /// </summary>
        partial void OnDayChanged();
        #endregion
        
        /// <summary>
        /// Initializes a new instance of the <see cref="BookOfDay"/> class.
        /// </summary>
        public BookOfDay()
        {
            this.OnCreated();
        }
        
        /// <summary>
        /// Gets or sets the 'Book' value.
        /// </summary>
        [Association("Book_BookOfDay", "BookID", "BookID", IsForeignKey=true)]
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
                        book.BookOfDays.Remove(this);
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
                        value.BookOfDays.Add(this);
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
        /// Gets or sets the 'Day' value.
        /// </summary>
        [DataMember()]
        [Editable(false, AllowInitialValue=true)]
        [Key()]
        [RoundtripOriginal()]
        public DateTime Day
        {
            get
            {
                return this._day;
            }
            set
            {
                if ((this._day != value))
                {
                    this.OnDayChanging(value);
                    this.ValidateProperty("Day", value);
                    this._day = value;
                    this.RaisePropertyChanged("Day");
                    this.OnDayChanged();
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
        /// Returns the value of the key for this entity.
        /// </summary>
        /// <returns>
        /// The value of the 'Day' property.
        /// </returns>
        public override object GetIdentity()
        {
            return this._day;
        }
    }
}
