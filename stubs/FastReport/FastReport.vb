' Stand-in
