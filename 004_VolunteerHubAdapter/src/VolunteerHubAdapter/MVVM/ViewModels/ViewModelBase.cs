/*
 * Base class for view models that raise PropertyChanged. The property name can come from a lambda,
 * from a string, or, when omitted, from the calling setter found on the stack.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Linq.Expressions;
using System.Reflection;
using System.Text.RegularExpressions;

namespace VolunteerHubAdapter.MVVM.ViewModels
{
    public abstract class ViewModelBase : INotifyPropertyChanged
    {
        public delegate void PropertyChangedEventHandler(object sender, PropertyChangedEventArgs e);
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected virtual void OnPropertyChanged(Expression<Func<object>> expression)
        {
            if (expression.NodeType != ExpressionType.Lambda)
                throw new ArgumentException("Value must be a lamda expression", "expression");

            // The cast works only when the lambda body is a plain member access, as in () => URL
            // for a string property.
            var memberExpression = (MemberExpression)expression.Body;
            if (PropertyChanged != null)
                PropertyChanged(this, new PropertyChangedEventArgs(memberExpression.Member.Name));
        }

        protected void OnPropertyChanged(string propertyName = null)
        {
            if (PropertyChanged != null)
            {
                // The name is worked out only when it was omitted, and nothing runs when there are
                // no subscribers.
                if (propertyName == null)
                {
                    var stackTrace = new StackTrace();
                    // Frame 1 is the caller, and a property setter's method is named like set_URL.
                    // Removing the first "set_" (case-insensitive) leaves "URL". A caller that is
                    // not a setter passes its own method name unchanged.
                    propertyName = stackTrace.GetFrame(1).GetMethod().Name;
                    var reg = new Regex("set_", RegexOptions.IgnoreCase);

                    propertyName = reg.Replace(propertyName, "", 1);
                }

                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
