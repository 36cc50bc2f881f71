// Builds a small catalogue with the entity classes and prints it, then a value they refuse.
using System;
using System.ComponentModel.DataAnnotations;
using BookShelf.Domain.Web.Models;

// The categories and the member exist first, so books can be linked to them either through a
// collection Add or through a reference.
var fiction = new Category { CategoryID = 1, CategoryName = "Fiction" };
var science = new Category { CategoryID = 2, CategoryName = "Science" };
var ann = new Member { MemberID = 1, MemberAlias = "ann", MemberName = "Ann Lee", MemberOffice = "B2", Password = "secret" };

// Fiction books join through the collection and reach ann by reference; cosmos joins science the
// other way, by its Category reference.
fiction.Books.Add(new Book { BookID = 1, ASIN = "0441172717", Title = "Dune", Author = "Frank Herbert", Description = "A desert planet.", Member = ann });
fiction.Books.Add(new Book { BookID = 2, ASIN = "0141439580", Title = "Emma", Author = "Jane Austen", Description = "A matchmaker.", Member = ann });
var cosmos = new Book { BookID = 3, ASIN = "0345539435", Title = "Cosmos", Author = "Carl Sagan", Description = "The universe.", Category = science };
var checkout = new Checkout { CheckoutID = 1, Book = cosmos, Member = ann, CheckoutDate = new DateTime(2026, 12, 1) };

foreach (var category in new[] { fiction, science })
{
    Console.WriteLine($"{category.CategoryName} ({category.Books.Count})");
    foreach (var book in category.Books)
    {
        Console.WriteLine($"  #{book.GetIdentity()} {book.Title}, {book.Author} [{book.ImageSource}]");
    }
}
// ann's counts depend on the books and the checkout being listed on her side too, through the
// Member references set above.
Console.WriteLine($"{ann.MemberName} ({ann.MemberAlias}) added {ann.Books.Count} books and has {ann.Checkouts.Count} checked out: {checkout.Book.Title} since {checkout.CheckoutDate:yyyy-MM-dd}");

try
{
    // This alias is expected to be refused, and the catch prints the message and shows the alias
    // unchanged.
    ann.MemberAlias = "annabelle";
}
catch (ValidationException refused)
{
    Console.WriteLine($"Refused: MemberAlias \"annabelle\": {refused.Message} It stays \"{ann.MemberAlias}\".");
}
