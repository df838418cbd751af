using System;
using System.ComponentModel.Design;
using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using DravaVia.My;
using Microsoft.VisualBasic;

namespace DravaVia.My
{
    [StandardModule]
    [HideModuleName]
    [System.CodeDom.Compiler.GeneratedCode("MyTemplate", "10.0.0.0")]
    internal sealed class MyProject
    {
        private static readonly ThreadSafeObjectProvider<MyComputer> m_ComputerObjectProvider = new ThreadSafeObjectProvider<MyComputer>();

        private static readonly ThreadSafeObjectProvider<MyApplication> m_AppObjectProvider = new ThreadSafeObjectProvider<MyApplication>();

        private static readonly ThreadSafeObjectProvider<User> m_UserObjectProvider = new ThreadSafeObjectProvider<User>();

        [System.ComponentModel.Design.HelpKeyword("My.Computer")]
        internal static MyComputer Computer
        {
            [System.Diagnostics.DebuggerHidden]
            get
            {
                return m_ComputerObjectProvider.GetInstance;
            }
        }

        [System.ComponentModel.Design.HelpKeyword("My.Application")]
        internal static MyApplication Application
        {
            [System.Diagnostics.DebuggerHidden]
            get
            {
                return m_AppObjectProvider.GetInstance;
            }
        }

        [System.ComponentModel.Design.HelpKeyword("My.User")]
        internal static User User
        {
            [System.Diagnostics.DebuggerHidden]
            get
            {
                return m_UserObjectProvider.GetInstance;
            }
        }

        private static ThreadSafeObjectProvider<MyForms> m_MyFormsObjectProvider = new ThreadSafeObjectProvider<MyForms>();

        [System.ComponentModel.Design.HelpKeyword("My.Forms")]
        internal static MyForms Forms
        {
            [System.Diagnostics.DebuggerHidden]
            get
            {
                return m_MyFormsObjectProvider.GetInstance;
            }
        }

        private static readonly ThreadSafeObjectProvider<MyWebServices> m_MyWebServicesObjectProvider = new ThreadSafeObjectProvider<MyWebServices>();

        [System.ComponentModel.Design.HelpKeyword("My.WebServices")]
        internal static MyWebServices WebServices
        {
            [System.Diagnostics.DebuggerHidden]
            get
            {
                return m_MyWebServicesObjectProvider.GetInstance;
            }
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [Microsoft.VisualBasic.MyGroupCollection("System.Windows.Forms.Form", "Create__Instance__", "Dispose__Instance__", "My.MyProject.Forms")]
        internal sealed class MyForms
        {
            [System.ThreadStatic]
            private static System.Collections.Hashtable m_FormBeingCreated;

            public CarteNeige m_CarteNeige;
            public CarteSismique m_CarteSismique;
            public CarteVent m_CarteVent;
            public Charges m_Charges;
            public ChargesEC m_ChargesEC;
            public Form1 m_Form1;
            public Form2 m_Form2;
            public Form3 m_Form3;
            public Form4 m_Form4;
            public Informations m_Informations;
            public MyMsgBox m_MyMsgBox;
            public serie m_serie;

            public CarteNeige CarteNeige
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_CarteNeige = Create__Instance__(m_CarteNeige);
                    return m_CarteNeige;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_CarteNeige)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_CarteNeige);
                }
            }

            public CarteSismique CarteSismique
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_CarteSismique = Create__Instance__(m_CarteSismique);
                    return m_CarteSismique;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_CarteSismique)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_CarteSismique);
                }
            }

            public CarteVent CarteVent
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_CarteVent = Create__Instance__(m_CarteVent);
                    return m_CarteVent;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_CarteVent)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_CarteVent);
                }
            }

            public Charges Charges
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_Charges = Create__Instance__(m_Charges);
                    return m_Charges;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_Charges)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_Charges);
                }
            }

            public ChargesEC ChargesEC
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_ChargesEC = Create__Instance__(m_ChargesEC);
                    return m_ChargesEC;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_ChargesEC)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_ChargesEC);
                }
            }

            public Form1 Form1
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_Form1 = Create__Instance__(m_Form1);
                    return m_Form1;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_Form1)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_Form1);
                }
            }

            public Form2 Form2
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_Form2 = Create__Instance__(m_Form2);
                    return m_Form2;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_Form2)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_Form2);
                }
            }

            public Form3 Form3
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_Form3 = Create__Instance__(m_Form3);
                    return m_Form3;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_Form3)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_Form3);
                }
            }

            public Form4 Form4
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_Form4 = Create__Instance__(m_Form4);
                    return m_Form4;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_Form4)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_Form4);
                }
            }

            public Informations Informations
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_Informations = Create__Instance__(m_Informations);
                    return m_Informations;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_Informations)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_Informations);
                }
            }

            public MyMsgBox MyMsgBox
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_MyMsgBox = Create__Instance__(m_MyMsgBox);
                    return m_MyMsgBox;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_MyMsgBox)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_MyMsgBox);
                }
            }

            public serie serie
            {
                [System.Diagnostics.DebuggerNonUserCode]
                get
                {
                    m_serie = Create__Instance__(m_serie);
                    return m_serie;
                }
                [System.Diagnostics.DebuggerNonUserCode]
                set
                {
                    if (value == m_serie)
                        return;
                    if (value != null)
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    Dispose__Instance__(ref m_serie);
                }
            }

            [System.Diagnostics.DebuggerHidden]
            private static T Create__Instance__<T>(T Instance)
                where T : System.Windows.Forms.Form, new()
            {
                bool SetProjectError(System.Exception exception)
                {
                    Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(exception);
                    return true;
                }

                if (Instance == null || Instance.IsDisposed)
                {
                    if (m_FormBeingCreated != null)
                    {
                        if (m_FormBeingCreated.ContainsKey(typeof(T)))
                        {
                            throw new System.InvalidOperationException(Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_RecursiveFormCreate"));
                        }
                    }
                    else
                    {
                        m_FormBeingCreated = new System.Collections.Hashtable();
                    }

                    m_FormBeingCreated.Add(typeof(T), null);
                    try
                    {
                        return new T();
                    }
                    catch (System.Reflection.TargetInvocationException ex) when (SetProjectError(ex) && ex.InnerException != null)
                    {
                        string resourceString = Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_SeeInnerException", ex.InnerException.Message);
                        throw new System.InvalidOperationException(resourceString, ex.InnerException);
                    }
                    finally
                    {
                        m_FormBeingCreated.Remove(typeof(T));
                    }
                }
                else
                {
                    return Instance;
                }
            }

            [System.Diagnostics.DebuggerHidden]
            private void Dispose__Instance__<T>(ref T instance)
                where T : System.Windows.Forms.Form
            {
                instance.Dispose();
                instance = null;
            }

            [System.Diagnostics.DebuggerHidden]
            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public MyForms()
                : base()
            {
            }

            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public override bool Equals(object o)
            {
                return base.Equals(RuntimeHelpers.GetObjectValue(o));
            }

            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public override int GetHashCode()
            {
                return base.GetHashCode();
            }

            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            internal System.Type GetType()
            {
                return typeof(MyForms);
            }

            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public override string ToString()
            {
                return base.ToString();
            }
        }

        [Microsoft.VisualBasic.MyGroupCollection("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", "")]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        internal sealed class MyWebServices
        {
            [System.Diagnostics.DebuggerHidden]
            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public override bool Equals(object o)
            {
                return base.Equals(RuntimeHelpers.GetObjectValue(o));
            }

            [System.Diagnostics.DebuggerHidden]
            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public override int GetHashCode()
            {
                return base.GetHashCode();
            }

            [System.Diagnostics.DebuggerHidden]
            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            internal System.Type GetType()
            {
                return typeof(MyWebServices);
            }

            [System.Diagnostics.DebuggerHidden]
            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public override string ToString()
            {
                return base.ToString();
            }

            [System.Diagnostics.DebuggerHidden]
            private static T Create__Instance__<T>(T instance)
                where T : new()
            {
                if (instance == null)
                {
                    return new T();
                }
                else
                {
                    return instance;
                }
            }

            [System.Diagnostics.DebuggerHidden]
            private void Dispose__Instance__<T>(ref T instance)
            {
                instance = default(T);
            }

            [System.Diagnostics.DebuggerHidden]
            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public MyWebServices()
                : base()
            {
            }
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Runtime.InteropServices.ComVisible(false)]
        internal sealed class ThreadSafeObjectProvider<T>
            where T : new()
        {
            [System.ThreadStatic]
            private static T m_ThreadStaticValue;

            internal T GetInstance
            {
                [System.Diagnostics.DebuggerHidden]
                get
                {
                    if (m_ThreadStaticValue == null)
                    {
                        m_ThreadStaticValue = new T();
                    }
                    return m_ThreadStaticValue;
                }
            }

            [System.Diagnostics.DebuggerHidden]
            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            public ThreadSafeObjectProvider()
                : base()
            {
            }
        }
    }
}
