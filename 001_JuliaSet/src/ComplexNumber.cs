namespace JuliaSet {
    /// <summary>
    /// A complex number re + im·i with the operations that the painter's z·z + c step needs.
    /// </summary>
    struct ComplexNumber {
        private double m_Re;
        private double m_Im;

        public ComplexNumber(double re, double im) {
            m_Re = re;
            m_Im = im;
        }

        /// <summary>
        /// The squared modulus, re² + im².
        /// </summary>
        public double SqrMod {
            get { return m_Re * m_Re + m_Im * m_Im; }
        }

        public static ComplexNumber operator *(ComplexNumber a, ComplexNumber b) {
            return new ComplexNumber(a.m_Re * b.m_Re - a.m_Im * b.m_Im, a.m_Re * b.m_Im + a.m_Im * b.m_Re);
        }

        public static ComplexNumber operator +(ComplexNumber a, ComplexNumber b) {
            return new ComplexNumber(a.m_Re + b.m_Re, a.m_Im + b.m_Im);
        }
    }
}
