/*
 * Gives the program shared access to computer, application, user, forms and web-service objects
 * through static properties. Each property is backed by a ThreadSafeObjectProvider, which builds
 * one instance per thread the first time that thread asks. Forms returns a MyForms whose per-form
 * properties create a form lazily, replace it once disposed, and dispose it when set to null.
 * While a form is being constructed, its type is recorded in a thread-static table, so a
 * constructor that reads its own form property fails at once instead of recursing.
 */
using System;

namespace ValviMex.My
{
    [global::Microsoft.VisualBasic.HideModuleName()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "11.0.0.0")]
    internal static class MyProject
    {
        /// <summary>
        /// The first read on a thread constructs that thread's MyComputer, and later reads on the
        /// same thread return it.
        /// </summary>
        [global::System.Diagnostics.DebuggerHidden()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Computer")]
        internal static MyComputer Computer
        {
            get
            {
                return m_ComputerObjectProvider.GetInstance;
            }
        }
        /// <summary>
        /// MyApplication.Main calls Run on the instance returned here; a read from another thread
        /// would build a separate MyApplication.
        /// </summary>
        [global::System.Diagnostics.DebuggerHidden()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Application")]
        internal static MyApplication Application
        {
            get
            {
                return m_AppObjectProvider.GetInstance;
            }
        }
        [global::System.Diagnostics.DebuggerHidden()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.User")]
        internal static global::Microsoft.VisualBasic.ApplicationServices.User User
        {
            get
            {
                return m_UserObjectProvider.GetInstance;
            }
        }
        /// <summary>
        /// Each thread gets its own MyForms, so form instances reached through it belong to the
        /// thread that first read them.
        /// </summary>
        [global::System.Diagnostics.DebuggerHidden()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Forms")]
        internal static MyForms Forms
        {
            get
            {
                return m_MyFormsObjectProvider.GetInstance;
            }
        }
        [global::System.Diagnostics.DebuggerHidden()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.WebServices")]
        internal static MyWebServices WebServices
        {
            get
            {
                return m_MyWebServicesObjectProvider.GetInstance;
            }
        }
        /// <summary>
        /// The value of each provider lives in a thread-static field that is static per closed
        /// generic type, so two providers of the same T would share one instance per thread.
        /// </summary>
        private static readonly ThreadSafeObjectProvider<MyComputer> m_ComputerObjectProvider = new ThreadSafeObjectProvider<MyComputer>();
        private static readonly ThreadSafeObjectProvider<MyApplication> m_AppObjectProvider = new ThreadSafeObjectProvider<MyApplication>();
        private static readonly ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User> m_UserObjectProvider = new ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User>();
        private static ThreadSafeObjectProvider<MyForms> m_MyFormsObjectProvider = new ThreadSafeObjectProvider<MyForms>();
        private static readonly ThreadSafeObjectProvider<MyWebServices> m_MyWebServicesObjectProvider = new ThreadSafeObjectProvider<MyWebServices>();

        [global::Microsoft.VisualBasic.MyGroupCollection("System.Windows.Forms.Form", "Create__Instance__", "Dispose__Instance__", "My.MyProject.Forms")]
        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        internal sealed partial class MyForms
        {

            /// <summary>
            /// Holds the current frmAbout or null; reading this field directly, unlike the
            /// property, never creates a form.
            /// </summary>
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public frmAbout m_frmAbout;

            /// <summary>
            /// Reading creates a form when the field is null or the form has been disposed, so a
            /// closed frmAbout comes back as a fresh instance.
            /// </summary>
            public frmAbout frmAbout
            {
                [global::System.Diagnostics.DebuggerHidden()]
                get
                {
                    m_frmAbout = Create__Instance__<frmAbout>(m_frmAbout);
                    return m_frmAbout;
                }
                [global::System.Diagnostics.DebuggerHidden()]
                set
                {
                    // Setting null when no form exists returns here, because null equals null, so
                    // Dispose__Instance__ is never handed null.
                    if (ReferenceEquals(value, m_frmAbout))
                        return;
                    // Any instance other than the current one is rejected; only null disposes.
                    if (value is not null)
                        throw new ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__<frmAbout>(ref m_frmAbout);
                }
            }
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public frmEclipticModal m_frmEclipticModal;

            /// <summary>
            /// Follows the same create-on-read, recreate-after-dispose and dispose-on-null rules as
            /// frmAbout.
            /// </summary>
            public frmEclipticModal frmEclipticModal
            {
                [global::System.Diagnostics.DebuggerHidden()]
                get
                {
                    m_frmEclipticModal = Create__Instance__<frmEclipticModal>(m_frmEclipticModal);
                    return m_frmEclipticModal;
                }
                [global::System.Diagnostics.DebuggerHidden()]
                set
                {
                    if (ReferenceEquals(value, m_frmEclipticModal))
                        return;
                    if (value is not null)
                        throw new ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__<frmEclipticModal>(ref m_frmEclipticModal);
                }
            }
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public frmPlanets m_frmPlanets;

            /// <summary>
            /// MyApplication.OnCreateMainForm reads this property, so the program's main window is
            /// the instance held in m_frmPlanets.
            /// </summary>
            public frmPlanets frmPlanets
            {
                [global::System.Diagnostics.DebuggerHidden()]
                get
                {
                    m_frmPlanets = Create__Instance__<frmPlanets>(m_frmPlanets);
                    return m_frmPlanets;
                }
                [global::System.Diagnostics.DebuggerHidden()]
                set
                {
                    if (ReferenceEquals(value, m_frmPlanets))
                        return;
                    if (value is not null)
                        throw new ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__<frmPlanets>(ref m_frmPlanets);
                }
            }
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public frmSettings m_frmSettings;

            /// <summary>
            /// Follows the same rules as frmAbout; frmSettings loads and saves the animation
            /// settings.
            /// </summary>
            public frmSettings frmSettings
            {
                [global::System.Diagnostics.DebuggerHidden()]
                get
                {
                    m_frmSettings = Create__Instance__<frmSettings>(m_frmSettings);
                    return m_frmSettings;
                }
                [global::System.Diagnostics.DebuggerHidden()]
                set
                {
                    if (ReferenceEquals(value, m_frmSettings))
                        return;
                    if (value is not null)
                        throw new ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__<frmSettings>(ref m_frmSettings);
                }
            }

            /// <summary>
            /// Per-thread set of form types whose constructors are running, with the type as key
            /// and a null value; created on first use and emptied again as each construction ends.
            /// </summary>
            [global::System.ThreadStatic()]
            private static global::System.Collections.Hashtable m_FormBeingCreated;

            /// <summary>
            /// Returns Instance unchanged while it is live. Otherwise it builds a new T with its
            /// type marked as in progress. Example: if frmAbout's constructor read
            /// MyForms.frmAbout, the inner call would find the field still null and the key
            /// present, and would throw instead of recursing.
            /// </summary>
            [global::System.Diagnostics.DebuggerHidden()]
            private static T Create__Instance__<T>(T Instance) where T : global::System.Windows.Forms.Form, new()
            {
                if (Instance is null || Instance.IsDisposed)
                {
                    if (m_FormBeingCreated is not null)
                    {
                        if (m_FormBeingCreated.ContainsKey(typeof(T)) == true)
                        {
                            throw new InvalidOperationException(global::Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_RecursiveFormCreate", Array.Empty<string>()));
                        }
                    }
                    else
                    {
                        m_FormBeingCreated = new global::System.Collections.Hashtable();
                    }
                    // Add throws on a duplicate key, but the check above has already ruled that
                    // out for T.
                    m_FormBeingCreated.Add(typeof(T), null);
                    try
                    {
                        // Construction through the new() constraint can wrap an exception from the
                        // form's constructor in a TargetInvocationException.
                        return new T();
                    }
                    catch (global::System.Reflection.TargetInvocationException ex) when (ex.InnerException is not null)
                    {
                        // Unwraps the error so the caller sees the constructor's own message and
                        // exception; a TargetInvocationException with no inner exception passes
                        // through unchanged.
                        throw new InvalidOperationException(global::Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_SeeInnerException", ex.InnerException.Message), ex.InnerException);
                    }
                    finally
                    {
                        // Runs on success and on failure, so a failed construction does not block
                        // later attempts to create the same form.
                        m_FormBeingCreated.Remove(typeof(T));
                    }
                }
                else
                {
                    return Instance;
                }
            }

            /// <summary>
            /// Reached only from the setters after a non-null check. Nulling through ref clears the
            /// backing field, so the next read creates a new form.
            /// </summary>
            [global::System.Diagnostics.DebuggerHidden()]
            private void Dispose__Instance__<T>(ref T instance) where T : global::System.Windows.Forms.Form
            {
                instance.Dispose();
                instance = null;
            }

            [global::System.Diagnostics.DebuggerHidden()]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public MyForms()
            {
            }

            /// <summary>
            /// These overrides just forward to object and are hidden from IntelliSense.
            /// </summary>
            [global::System.Diagnostics.DebuggerHidden()]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override bool Equals(object o)
            {
                return base.Equals(o);
            }

            [global::System.Diagnostics.DebuggerHidden()]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override int GetHashCode()
            {
                return base.GetHashCode();
            }

            /// <summary>
            /// Hides object.GetType with new, so it returns typeof(MyForms) only when called
            /// through a MyForms-typed reference.
            /// </summary>
            [global::System.Diagnostics.DebuggerHidden()]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal new Type GetType()
            {
                return typeof(MyForms);
            }

            [global::System.Diagnostics.DebuggerHidden()]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override string ToString()
            {
                return base.ToString();
            }
        }

        /// <summary>
        /// Declares no service properties, so only the helpers and hidden object members exist
        /// here.
        /// </summary>
        [global::Microsoft.VisualBasic.MyGroupCollection("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", "")]
        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        internal sealed class MyWebServices
        {
            [global::System.Diagnostics.DebuggerHidden(), global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override bool Equals(object o) => base.Equals(o);
            [global::System.Diagnostics.DebuggerHidden(), global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override int GetHashCode() => base.GetHashCode();
            [global::System.Diagnostics.DebuggerHidden(), global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal new Type GetType() => typeof(MyWebServices);
            [global::System.Diagnostics.DebuggerHidden(), global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override string ToString() => base.ToString();

            /// <summary>
            /// Returns the given instance when there is one and otherwise a new T, with no disposal
            /// check as forms have.
            /// </summary>
            [global::System.Diagnostics.DebuggerHidden()]
            private static T Create__Instance__<T>(T instance) where T : new()
                => instance is null ? new T() : instance;

            /// <summary>
            /// Resets the reference to default without calling Dispose on the old object.
            /// </summary>
            [global::System.Diagnostics.DebuggerHidden()]
            private void Dispose__Instance__<T>(ref T instance)
                => instance = default;

            [global::System.Diagnostics.DebuggerHidden()]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public MyWebServices()
            {
            }
        }

        /// <summary>
        /// Instances carry no state of their own; every provider of the same T reads the same
        /// thread-static slot.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::System.Runtime.InteropServices.ComVisible(false)]
        internal sealed class ThreadSafeObjectProvider<T> where T : new()
        {
            [global::System.ThreadStatic()]
            private static T m_ThreadStaticValue;

            /// <summary>
            /// The check-then-create sequence needs no lock, because no other thread can see this
            /// thread's field.
            /// </summary>
            internal T GetInstance
            {
                [global::System.Diagnostics.DebuggerHidden()]
                get
                {
                    if (m_ThreadStaticValue is null)
                    {
                        m_ThreadStaticValue = new T();
                    }
                    return m_ThreadStaticValue;
                }
            }

            [global::System.Diagnostics.DebuggerHidden()]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public ThreadSafeObjectProvider()
            {
            }
        }
    }
}

namespace ValviMex.My
{
    /// <summary>
    /// Adds nothing to Computer except a public parameterless constructor, which the new()
    /// constraint on ThreadSafeObjectProvider requires.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
    [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyComputer : global::Microsoft.VisualBasic.Devices.Computer
    {

        [global::System.Diagnostics.DebuggerHidden()]
        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        public MyComputer()
        {
        }
    }
}
