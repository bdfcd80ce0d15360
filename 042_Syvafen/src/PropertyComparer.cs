using System;
using System.Collections.Generic;
using System.ComponentModel;

public class PropertyComparer<T> : Comparer<T>
{
    //create a property Comparer class, this class inherits the Comparer<> class and is implemented to sort properties ascending or descending
    //use reflection to dynamically read in and sorty by any BindingSource type class such as datatable binding source or a custom object binding source

    //property to read the bound object porperty to sort on...
    private PropertyDescriptor property;

    private ListSortDirection direction;

    public PropertyComparer(PropertyDescriptor Property, ListSortDirection Direction)
    {
        property = Property;
        direction = Direction;
    }

    public override int Compare(T x, T y)
    {
        // Get property values
        object xValue = GetPropertyValue(x, property.Name);
        object yValue = GetPropertyValue(y, property.Name);

        // Determine sort Direction
        switch (direction)
        {
            case ListSortDirection.Ascending:
                return CompareAscending(xValue, yValue);

            default:
                return CompareDescending(xValue, yValue);
        }
    }

    public bool Equals(T x, T y)
    {
        return x.Equals(y);
    }

    public int GetHashCode(T obj)
    {
        return obj.GetHashCode();
    }

    private int CompareAscending(object xValue, object yValue)
    {
        int result = 0;

        // If values implement IComparer
        if (xValue is IComparable && yValue != null)
        {
            DateTime? dateX, dateY;
            if (CheckDate(xValue.ToString(), out dateX) && CheckDate(yValue.ToString(), out dateY))
                result = dateX.Value.CompareTo(dateY.Value);
            else
                result = ((IComparable)xValue).CompareTo(yValue);
        }
        // If values don't implement IComparer but are equivalent
        else if (xValue == null || yValue == null)
        {
            if (xValue == null && yValue != null)
                result = -1;
            else if (xValue == null && yValue == null)
                result = 0;
            else
                result = 1;
        }
        else if (xValue.Equals(yValue))
        {
            result = 0;
        }
        // Values don't implement IComparer and are not equivalent, so compare as string values
        else
        {
            DateTime? dateX, dateY;
            if (CheckDate(xValue.ToString(), out dateX) && CheckDate(yValue.ToString(), out dateY))
                result = dateX.Value.CompareTo(dateY.Value);
            else
                result = xValue.ToString().CompareTo(yValue.ToString());
        }
        return result;
    }

    private bool CheckDate(string date, out DateTime? Date)
    {
        if (DateTime.TryParse(date, out DateTime dt))
        {
            Date = dt;
            return true;
        }
        else
        {
            Date = null;
            return false;
        }
    }

    private int CompareDescending(object xValue, object yValue)
    {
        // Return result adjusted for ascending or descending sort order i.e. 
        // multiplied by 1 for ascending or -1 for descending
        return CompareAscending(xValue, yValue) * -1;
    }

    private object GetPropertyValue(T Value, string Property)
    {
        // Use reflection to get property on the source object
        System.Reflection.PropertyInfo propInfo = Value.GetType().GetProperty(Property);
        if (propInfo == null)
            return property.GetValue(Value);
        return propInfo.GetValue(Value, null);
    }
}
