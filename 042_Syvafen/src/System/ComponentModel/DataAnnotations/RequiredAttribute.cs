/*
 * Declares an empty RequiredAttribute that carries no validation logic.
 */
namespace System.ComponentModel.DataAnnotations
{
    class RequiredAttribute : Attribute
    {
    }
};
