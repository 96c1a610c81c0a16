' Stand-in for DevExpress: see the README (stubs/).
