/*
 * Lazily supplies the program's shared objects (computer, application, user, form collection and
 * web-service collection) through static properties. Each property is backed by a
 * ThreadSafeObjectProvider that keeps one instance per thread. Reading MyProject.Forms and then
 * one of its form properties creates that form on first use, creates it again once it has been
 * disposed, and lets the caller dispose it by assigning null. While a form's constructor runs, its
 * type is recorded in a per-thread table, so a constructor that reaches back for its own form
 * fails instead of recursing. Because every cache is per thread, what one thread gets from these
 * properties is not what another thread gets.
 */
namespace Demo.My {
    
    
    /// <summary>
    /// Holds only static members; the StandardModule and HideModuleName attributes let Visual Basic
    /// code reach them without naming the class. The five providers are set in field initialisers,
    /// before any property here returns.
    /// </summary>
    [global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
    [global::Microsoft.VisualBasic.HideModuleNameAttribute()]
    internal sealed class MyProject {
        
        /// <summary>
        /// The provider object is shared by all threads, but the MyComputer it hands out lives in a
        /// thread-static slot, so each thread reading Computer gets its own instance.
        /// </summary>
        private static readonly MyProject.ThreadSafeObjectProvider<MyComputer> m_ComputerObjectProvider = new MyProject.ThreadSafeObjectProvider<MyComputer>();
        
        /// <summary>
        /// Main runs the MyApplication that the startup thread gets from here; any other thread
        /// reading Application gets a separate MyApplication that was never run.
        /// </summary>
        private static readonly MyProject.ThreadSafeObjectProvider<MyApplication> m_AppObjectProvider = new MyProject.ThreadSafeObjectProvider<MyApplication>();
        
        /// <summary>
        /// Each thread gets its own User, built with the parameterless constructor on that thread's
        /// first read.
        /// </summary>
        private static readonly MyProject.ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User> m_UserObjectProvider = new MyProject.ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User>();
        
        /// <summary>
        /// Each thread that reads Forms gets its own MyForms, and with it its own set of cached
        /// form instances.
        /// </summary>
        private static MyProject.ThreadSafeObjectProvider<MyProject.MyForms> m_MyFormsObjectProvider = new MyProject.ThreadSafeObjectProvider<MyProject.MyForms>();
        
        private static readonly MyProject.ThreadSafeObjectProvider<MyProject.MyWebServices> m_MyWebServicesObjectProvider = new MyProject.ThreadSafeObjectProvider<MyProject.MyWebServices>();
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Computer")]
        internal static MyComputer Computer {
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            get {
                // On each thread the first read builds a MyComputer; later reads on that thread
                // return that same object.
                return m_ComputerObjectProvider.GetInstance;
            }
        }
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Application")]
        internal static MyApplication Application {
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            get {
                // Main's call to Run goes through this getter, which first creates the
                // MyApplication on the startup thread and so applies its constructor settings.
                return m_AppObjectProvider.GetInstance;
            }
        }
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.User")]
        internal static global::Microsoft.VisualBasic.ApplicationServices.User User {
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            get {
                // Like the other getters, this never returns null: the provider constructs a User
                // whenever this thread's slot is empty.
                return m_UserObjectProvider.GetInstance;
            }
        }
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Forms")]
        internal static MyProject.MyForms Forms {
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            get {
                // Only returns the collection; no form is built until one of its properties is
                // read.
                return m_MyFormsObjectProvider.GetInstance;
            }
        }
        
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.WebServices")]
        internal static MyProject.MyWebServices WebServices {
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            get {
                // Returns this thread's MyWebServices; the class declares no service members, so
                // the instance carries only its helper methods.
                return m_MyWebServicesObjectProvider.GetInstance;
            }
        }
        
        /// <summary>
        /// Caches one instance per form type in public fields. Each form is exposed through a
        /// property whose getter creates the form, or creates it again, and whose setter accepts
        /// only null, in order to dispose it. The MyGroupCollection attribute names the Form base
        /// type and the two helper methods below by string, so renaming those helpers leaves the
        /// attribute pointing at names that no longer exist.
        /// </summary>
        [global::Microsoft.VisualBasic.MyGroupCollectionAttribute("System.Windows.Forms.Form", "Create__Instance__", "Dispose__Instance__", "My.MyProject.Forms")]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        internal sealed class MyForms {
            
            /// <summary>
            /// Each m_ field holds null until its property is first read, then the live form, or a
            /// disposed form until the next read replaces it. Writing these public fields directly
            /// skips the dispose step the setters perform.
            /// </summary>
            public ClientServerForm m_ClientServerForm;
            
            /// <summary>
            /// The main window from OnCreateMainForm is the instance this field holds after the
            /// Demo property's first read on the startup thread.
            /// </summary>
            public Demo m_Demo;
            
            public DnsForm m_DnsForm;
            
            public FtpForm m_FtpForm;
            
            public HttpForm m_HttpForm;
            
            public HttpPostForm m_HttpPostForm;
            
            public IcmpForm m_IcmpForm;
            
            public IPtoCountryForm m_IPtoCountryForm;
            
            public LicensingForm m_LicensingForm;
            
            public LicensingSerialForm m_LicensingSerialForm;
            
            public MsnForm m_MsnForm;
            
            public NtpForm m_NtpForm;
            
            public RshForm m_RshForm;
            
            public ScpForm m_ScpForm;
            
            public SFtpForm m_SFtpForm;
            
            public SnmpForm m_SnmpForm;
            
            public SnmpMIBForm m_SnmpMIBForm;
            
            public SnmpTrapForm m_SnmpTrapForm;
            
            public SnmpTrapFormAdvanced m_SnmpTrapFormAdvanced;
            
            public SshForm m_SshForm;
            
            public TelnetForm m_TelnetForm;
            
            public TftpForm m_TftpForm;
            
            public UdpForm m_UdpForm;
            
            public WolForm m_WolForm;
            
            /// <summary>
            /// Per-thread set of form types whose constructors are running right now, keyed by Type
            /// with null values. It starts null on every thread and is created on that thread's
            /// first form creation.
            /// </summary>
            [global::System.ThreadStatic()]
            private static global::System.Collections.Hashtable m_FormBeingCreated;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            public MyForms() {
                base.GetType();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override bool Equals(object o) {
                // GetObjectValue copies a boxed value type and leaves references as they are, so
                // equality stays the reference equality of object.
                return base.Equals(global::System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(o));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override int GetHashCode() {
                // Same hash as object, which keeps it consistent with the reference equality
                // above.
                return base.GetHashCode();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal new global::System.Type GetType() {
                // Hides object.GetType for callers that see the static type MyForms; since the
                // class is sealed, it reports the same type object.GetType would.
                return typeof(MyProject.MyForms);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override string ToString() {
                return base.ToString();
            }
            
            /// <summary>
            /// Reading creates the form on first use or after it was disposed; assigning null
            /// disposes it and clears the field; any other assignment throws.
            /// </summary>
            public ClientServerForm ClientServerForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    // When the cached form is alive, Create__Instance__ returns that same
                    // reference, so this store changes nothing; a null or disposed one is replaced
                    // by a new form.
                    this.m_ClientServerForm = Create__Instance__(this.m_ClientServerForm);
                    return this.m_ClientServerForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    // Covers two no-op cases: assigning null when nothing is cached, and assigning
                    // back the very form this property returned. For example,
                    // Forms.ClientServerForm = Forms.ClientServerForm leaves the form open.
                    if ((value == this.m_ClientServerForm)) {
                        return;
                    }
                    // Reached only with a value different from the cached one; any non-null value,
                    // even a fresh ClientServerForm, is rejected, so the field only ever holds a
                    // form Create__Instance__ built.
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    // Here value is null and the field is not, so Dispose__Instance__ gets a
                    // non-null form to dispose; it then nulls the field, and the next read builds
                    // a new one.
                    this.Dispose__Instance__(ref this.m_ClientServerForm);
                }
            }
            
            /// <summary>
            /// Worked case: at startup OnCreateMainForm reads this property, m_Demo is null, so a
            /// new Demo is built and cached. When that window closes, the application shuts down
            /// because of its AfterMainFormCloses setting.
            /// </summary>
            public Demo Demo {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_Demo = Create__Instance__(this.m_Demo);
                    return this.m_Demo;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_Demo)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_Demo);
                }
            }
            
            /// <summary>
            /// A DnsForm shown with Show and then closed is disposed by Windows Forms, so
            /// IsDisposed is true and the next read yields a fresh DnsForm instead of the closed
            /// one.
            /// </summary>
            public DnsForm DnsForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_DnsForm = Create__Instance__(this.m_DnsForm);
                    return this.m_DnsForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_DnsForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_DnsForm);
                }
            }
            
            /// <summary>
            /// A form shown with ShowDialog is hidden, not disposed, when closed. Reading this
            /// property again therefore returns the same FtpForm, with its controls in the state
            /// they were left in.
            /// </summary>
            public FtpForm FtpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_FtpForm = Create__Instance__(this.m_FtpForm);
                    return this.m_FtpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_FtpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_FtpForm);
                }
            }
            
            /// <summary>
            /// Assigning Forms.HttpForm = null while an HttpForm is open disposes it, which also
            /// removes its window; reading the property afterwards constructs a new one.
            /// </summary>
            public HttpForm HttpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_HttpForm = Create__Instance__(this.m_HttpForm);
                    return this.m_HttpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_HttpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_HttpForm);
                }
            }
            
            /// <summary>
            /// If HttpPostForm's constructor throws, the getter never reaches its assignment, so
            /// m_HttpPostForm keeps its earlier value and the next read tries construction again.
            /// </summary>
            public HttpPostForm HttpPostForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_HttpPostForm = Create__Instance__(this.m_HttpPostForm);
                    return this.m_HttpPostForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_HttpPostForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_HttpPostForm);
                }
            }
            
            /// <summary>
            /// If IcmpForm's constructor itself reads this property, the field is still null at
            /// that point. Create__Instance__ then finds the type in m_FormBeingCreated and throws
            /// InvalidOperationException instead of recursing.
            /// </summary>
            public IcmpForm IcmpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_IcmpForm = Create__Instance__(this.m_IcmpForm);
                    return this.m_IcmpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_IcmpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_IcmpForm);
                }
            }
            
            /// <summary>
            /// On a thread other than the UI thread, MyProject.Forms is a different MyForms, so
            /// this getter builds a second IPtoCountryForm there instead of returning the one the
            /// UI thread shows.
            /// </summary>
            public IPtoCountryForm IPtoCountryForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_IPtoCountryForm = Create__Instance__(this.m_IPtoCountryForm);
                    return this.m_IPtoCountryForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_IPtoCountryForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_IPtoCountryForm);
                }
            }
            
            /// <summary>
            /// The re-entry guard blocks only a type already under construction, so LicensingForm's
            /// constructor could read, for example, LicensingSerialForm without error.
            /// </summary>
            public LicensingForm LicensingForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_LicensingForm = Create__Instance__(this.m_LicensingForm);
                    return this.m_LicensingForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_LicensingForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_LicensingForm);
                }
            }
            
            /// <summary>
            /// Assigning a non-null form throws before Dispose__Instance__ runs, so the cached
            /// LicensingSerialForm, if any, stays open and cached.
            /// </summary>
            public LicensingSerialForm LicensingSerialForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_LicensingSerialForm = Create__Instance__(this.m_LicensingSerialForm);
                    return this.m_LicensingSerialForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_LicensingSerialForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_LicensingSerialForm);
                }
            }
            
            /// <summary>
            /// Each read is a call that checks IsDisposed again. A reference kept from an earlier
            /// read may have been disposed since, while reading the property again yields a live
            /// form.
            /// </summary>
            public MsnForm MsnForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_MsnForm = Create__Instance__(this.m_MsnForm);
                    return this.m_MsnForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_MsnForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_MsnForm);
                }
            }
            
            /// <summary>
            /// Setting NtpForm to null twice in a row disposes only once: the first call disposes
            /// and nulls m_NtpForm, and the second sees value == field (both null) and returns.
            /// </summary>
            public NtpForm NtpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_NtpForm = Create__Instance__(this.m_NtpForm);
                    return this.m_NtpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_NtpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_NtpForm);
                }
            }
            
            /// <summary>
            /// If the RshForm was disposed but the property has not been read since, m_RshForm
            /// still holds the disposed object, and assigning null takes the dispose path on it
            /// again.
            /// </summary>
            public RshForm RshForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_RshForm = Create__Instance__(this.m_RshForm);
                    return this.m_RshForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_RshForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_RshForm);
                }
            }
            
            /// <summary>
            /// The setter compares references with ==, so only the exact cached instance passes the
            /// first check; any other ScpForm object falls through to the exception.
            /// </summary>
            public ScpForm ScpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_ScpForm = Create__Instance__(this.m_ScpForm);
                    return this.m_ScpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_ScpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_ScpForm);
                }
            }
            
            /// <summary>
            /// Creation relies on SFtpForm having a public parameterless constructor, as the new()
            /// constraint on Create__Instance__ requires.
            /// </summary>
            public SFtpForm SFtpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_SFtpForm = Create__Instance__(this.m_SFtpForm);
                    return this.m_SFtpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_SFtpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_SFtpForm);
                }
            }
            
            public SnmpForm SnmpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_SnmpForm = Create__Instance__(this.m_SnmpForm);
                    return this.m_SnmpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_SnmpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_SnmpForm);
                }
            }
            
            public SnmpMIBForm SnmpMIBForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_SnmpMIBForm = Create__Instance__(this.m_SnmpMIBForm);
                    return this.m_SnmpMIBForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_SnmpMIBForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_SnmpMIBForm);
                }
            }
            
            /// <summary>
            /// SnmpTrapForm and SnmpTrapFormAdvanced are separate types with separate fields and
            /// separate re-entry keys, so reading or disposing one does not touch the other's
            /// cache.
            /// </summary>
            public SnmpTrapForm SnmpTrapForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_SnmpTrapForm = Create__Instance__(this.m_SnmpTrapForm);
                    return this.m_SnmpTrapForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_SnmpTrapForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_SnmpTrapForm);
                }
            }
            
            public SnmpTrapFormAdvanced SnmpTrapFormAdvanced {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_SnmpTrapFormAdvanced = Create__Instance__(this.m_SnmpTrapFormAdvanced);
                    return this.m_SnmpTrapFormAdvanced;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_SnmpTrapFormAdvanced)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_SnmpTrapFormAdvanced);
                }
            }
            
            /// <summary>
            /// If SshForm's constructor throws an exception E, the reader of this property receives
            /// InvalidOperationException with E as InnerException, and E is also recorded through
            /// ProjectData.SetProjectError.
            /// </summary>
            public SshForm SshForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_SshForm = Create__Instance__(this.m_SshForm);
                    return this.m_SshForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_SshForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_SshForm);
                }
            }
            
            /// <summary>
            /// After a failed read, the finally in Create__Instance__ has already removed
            /// typeof(TelnetForm) from m_FormBeingCreated, so a retry is not mistaken for
            /// recursion.
            /// </summary>
            public TelnetForm TelnetForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_TelnetForm = Create__Instance__(this.m_TelnetForm);
                    return this.m_TelnetForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_TelnetForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_TelnetForm);
                }
            }
            
            public TftpForm TftpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_TftpForm = Create__Instance__(this.m_TftpForm);
                    return this.m_TftpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_TftpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_TftpForm);
                }
            }
            
            public UdpForm UdpForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_UdpForm = Create__Instance__(this.m_UdpForm);
                    return this.m_UdpForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_UdpForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_UdpForm);
                }
            }
            
            public WolForm WolForm {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                get {
                    this.m_WolForm = Create__Instance__(this.m_WolForm);
                    return this.m_WolForm;
                }
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                set {
                    if ((value == this.m_WolForm)) {
                        return;
                    }
                    if ((value != null)) {
                        throw new System.ArgumentException("Property can only be set to Nothing");
                    }
                    this.Dispose__Instance__(ref this.m_WolForm);
                }
            }
            
            /// <summary>
            /// Returns Instance untouched when it is non-null and not disposed. Otherwise it builds
            /// a new T while guarding against re-entry for the same type on this thread, and turns
            /// a constructor failure into InvalidOperationException carrying the original
            /// exception.
            /// </summary>
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            private static T Create__Instance__<T>(T Instance) where T : System.Windows.Forms.Form, new() {
                // Always returns true, so inside the exception filter it only records the
                // exception with ProjectData; the InnerException test decides whether the catch
                // runs.
                bool SetProjectError(System.Exception exception) {
                    Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(exception);
                    return true;
                }
                // Both null and IsDisposed lead to a new instance; without the IsDisposed test, a
                // closed and disposed form would be handed back unusable.
                if (((Instance == null) 
                            || Instance.IsDisposed)) {
                    // The table is thread-static and starts null on each thread, so it is created
                    // lazily here on that thread's first creation.
                    if ((m_FormBeingCreated != null)) {
                        // Finding T already present means this call came from inside T's own
                        // constructor on this thread, directly or through other calls.
                        if (m_FormBeingCreated.ContainsKey(typeof(T))) {
                            throw new System.InvalidOperationException(Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_RecursiveFormCreate"));
                        }
                    }
                    else {
                        m_FormBeingCreated = new System.Collections.Hashtable();
                    }
                    // Added before construction so that re-entry during new T() is caught above;
                    // the check above also guarantees this Add never meets a duplicate key.
                    m_FormBeingCreated.Add(typeof(T), null);
                    try {
                        // Through the new() constraint, an exception thrown in the constructor
                        // arrives wrapped in TargetInvocationException, which the catch below
                        // unwraps.
                        return new T();
                    }
                    catch (System.Reflection.TargetInvocationException ex) when (SetProjectError(ex) && (ex.InnerException != null)) {
                        // Runs only when the filter found an inner exception. A
                        // TargetInvocationException without one passes through unchanged, although
                        // SetProjectError has already recorded it.
                        string BaseMessage = Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_SeeInnerException", ex.InnerException.Message);
                        throw new System.InvalidOperationException(BaseMessage, ex.InnerException);
                    }
                    finally {
                        // Runs on success and on failure alike, so the type can be created again
                        // later on this thread.
                        m_FormBeingCreated.Remove(typeof(T));
                    }
                }
                // The cached form is alive, so it is returned as is and no constructor runs.
                return Instance;
            }
            
            /// <summary>
            /// Expects a non-null instance; the setters call it only when the cached field is
            /// non-null. Nulling through ref clears the caller's field itself, for example
            /// m_UdpForm, so the next property read builds a new form.
            /// </summary>
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            private void Dispose__Instance__<T>(ref T instance) where T : System.Windows.Forms.Form {
                instance.Dispose();
                instance = null;
            }
        }
        
        /// <summary>
        /// Declares no service fields or properties; its helpers create an instance on null, with
        /// no disposed check, and reset a reference without disposing it.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::Microsoft.VisualBasic.MyGroupCollectionAttribute("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", "")]
        internal sealed class MyWebServices {
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public MyWebServices() {
                base.GetType();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override bool Equals(object o) {
                return base.Equals(global::System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(o));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override int GetHashCode() {
                return base.GetHashCode();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal new global::System.Type GetType() {
                return typeof(MyProject.MyWebServices);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override string ToString() {
                return base.ToString();
            }
            
            /// <summary>
            /// There is no IsDisposed test and no re-entry guard here: any non-null instance is
            /// returned as is, and only null leads to construction.
            /// </summary>
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            private static T Create__Instance__<T>(T instance) where T : new() {
                if ((instance == null)) {
                    return new T();
                }
                else {
                    return instance;
                }
            }
            
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            private void Dispose__Instance__<T>(ref T instance) {
                // Only resets the reference to default; Dispose is not called on the instance.
                instance = default(T);
            }
        }
        
        /// <summary>
        /// Hands out one T per thread, created with T's parameterless constructor on that thread's
        /// first read. The cached value is a static field of the closed generic type, so every
        /// provider object for the same T shares it; in MyProject each T has exactly one provider.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
        internal sealed class ThreadSafeObjectProvider<T> where T : new() {
            
            /// <summary>
            /// ThreadStatic gives every thread its own copy, starting at null, so one thread's
            /// instance is never returned to another and no lock is taken.
            /// </summary>
            [global::System.ThreadStaticAttribute()]
            private static T m_ThreadStaticValue;
            
            internal T GetInstance {
                [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
                [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
                [global::System.Diagnostics.DebuggerHiddenAttribute()]
                get {
                    // A null slot means this thread has not read yet; later reads on the same
                    // thread skip construction and return the cached object.
                    if ((m_ThreadStaticValue == null)) {
                        m_ThreadStaticValue = new T();
                    }
                    return m_ThreadStaticValue;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualBasic.Embedded.Editors", "11.0.0.0")]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            public ThreadSafeObjectProvider() {
                base.GetType();
            }
        }
    }
}
